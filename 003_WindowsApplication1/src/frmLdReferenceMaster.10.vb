' Sets up the tax-pay reason lookups and the KYC document lookup on the reference master form, and
' switches the related remark and issue fields on or off. The five reason lookups share two
' handlers. When a lookup's handle is created, it is filled once from XML returned by
' objclsMasterLookup, which is turned into a DataSet view. When a lookup is validated, its own
' remark box is enabled or cleared. Option Compare Text makes every string comparison here ignore
' case, including the sender.Name and "99" checks.
Option Compare Text
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.Utils
Imports TORVEDOR
Imports System.ServiceModel
Imports TORVEDOR.modProjectEnum

Partial Public Class frmLdReferenceMaster
    Inherits FrmLdBase

    ''' <summary>
    ''' Used by both HandleCreated handlers, so it must be assigned before those handles exist. If
    ''' it is Nothing, the call fails inside the Try and the error goes to gv.CatchErr.
    ''' </summary>
    Dim objclsMasterLookup As clsMasterLookup

    'This Event is Written For Tax Information Authentication 05-11-2013-BP
    Private Sub leTaxPayReason5_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles leTaxPayReason5.Validating, leTaxPayReason4.Validating, leTaxPayReason3.Validating, leTaxPayReason2.Validating, leTaxPayReason1.Validating
        ' sender is Object, so EditValue and Name are resolved at run time. Convert.ToString turns
        ' a Nothing value into "", so an empty lookup takes the Else branch. Only reason code "99"
        ' unlocks a remark box.
        If Convert.ToString(CObj(sender.EditValue)).Trim = "99" Then
            If sender.Name = "leTaxPayReason1" Then
                ctxtFatcaTaxpay1remark.Enabled = True
            ElseIf sender.Name = "leTaxPayReason2" Then
                ctxtFatcaTaxpay2remark.Enabled = True
            ElseIf sender.Name = "leTaxPayReason3" Then
                ctxtFatcaTaxpay3remark.Enabled = True
            ElseIf sender.Name = "leTaxPayReason4" Then
                ctxtFatcaTaxpay4remark.Enabled = True
            ElseIf sender.Name = "leTaxPayReason5" Then
                ctxtFatcaTaxpay5remark.Enabled = True
            End If
        Else
            ' The text is cleared before the box is disabled, so a remark typed for an earlier
            ' "99" choice is not kept behind a non-99 reason.
            If sender.Name = "leTaxPayReason1" Then
                ctxtFatcaTaxpay1remark.Text = ""
                ctxtFatcaTaxpay1remark.Enabled = False
            ElseIf sender.Name = "leTaxPayReason2" Then
                ctxtFatcaTaxpay2remark.Text = ""
                ctxtFatcaTaxpay2remark.Enabled = False
            ElseIf sender.Name = "leTaxPayReason3" Then
                ctxtFatcaTaxpay3remark.Text = ""
                ctxtFatcaTaxpay3remark.Enabled = False
            ElseIf sender.Name = "leTaxPayReason4" Then
                ctxtFatcaTaxpay4remark.Text = ""
                ctxtFatcaTaxpay4remark.Enabled = False
            ElseIf sender.Name = "leTaxPayReason5" Then
                ctxtFatcaTaxpay5remark.Text = ""
                ctxtFatcaTaxpay5remark.Enabled = False
            End If
        End If
    End Sub
    'This Event is Written For Tax Information Authentication 05-11-2013-EP

    Private Sub leTaxPayReason5_HandleCreated(ByVal sender As Object, ByVal e As EventArgs) Handles leTaxPayReason5.HandleCreated, leTaxPayReason4.HandleCreated, leTaxPayReason3.HandleCreated, leTaxPayReason2.HandleCreated, leTaxPayReason1.HandleCreated
        ' With form code FC033 no data source or columns are set, and the lookups stay empty.
        If gv.FormCode = "FC033" Then
            Exit Sub
        End If

        Dim strErrMsg As String = ""
        Dim ErrorCode As String = ""
        Try
            ' The DataSource check means the columns are added only once. Handles can be created
            ' again, and without this check a second creation would add the Code and Reason
            ' columns twice.
            If sender.Properties.DataSource Is Nothing Then
                strErrMsg = objclsMasterLookup.getTaxPayreason(gv.OrgCode, 1, "", gv.UserId)
                With sender
                    ' ErrorCode is passed to XmlToDataSet but is not read afterwards in this
                    ' handler.
                    .Properties.DataSource = TransactionFacadeObj.XmlToDataSet(strErrMsg, gv.errPath, gv.errLogpath, gv.ConnString(0), ErrorCode, gv.UserId).DefaultView
                    .Properties.AllowMouseWheel = False
                    .Properties.SearchMode = SearchMode.AutoComplete
                    .Properties.ShowDropDown = ShowDropDown.Never
                    .Properties.CloseUpKey = New KeyShortcut(Keys.Space)
                    .Properties.Columns.Add(New LookUpColumnInfo("CODE", 20, "Code"))
                    .Properties.Columns.Add(New LookUpColumnInfo("DESCRIPTION", 20, "Reason"))
                    ' Display and value are both CODE, so the box shows the code itself, for
                    ' example "99", and the description appears only in the column list.
                    .Properties.DisplayMember = "CODE"
                    .Properties.ValueMember = "CODE"
                    .Properties.TextEditStyle = TextEditStyles.HideTextEditor
                End With
            End If
        Catch ex As Exception
            gv.CatchErr(ex, Nothing)
        End Try
    End Sub

    Private Sub leListOfKYCDocument_HandleCreated(ByVal sender As Object, ByVal e As EventArgs) Handles leListOfKYCDocument.HandleCreated
        Dim strErrMsg As String = ""
        Dim ErrorCode As String = ""
        Try
            If sender.Properties.DataSource Is Nothing Then
                strErrMsg = objclsMasterLookup.getAddressproof(gv.OrgCode, 2, "", gv.UserId)
                With sender
                    .Properties.DataSource = TransactionFacadeObj.XmlToDataSet(strErrMsg, gv.errPath, gv.errLogpath, gv.ConnString(0), ErrorCode, gv.UserId).DefaultView
                    .Properties.AllowMouseWheel = False
                    .Properties.TextEditStyle = TextEditStyles.HideTextEditor
                    .Properties.SearchMode = SearchMode.AutoComplete
                    .Properties.CloseUpKey = New KeyShortcut(Keys.Space)
                    .Properties.Columns.Add(New LookUpColumnInfo("CODE", 20, "Code"))
                    .Properties.Columns.Add(New LookUpColumnInfo("DESCRIPTION", 20, "Document"))
                    ' Unlike the reason lookups, this box shows the description text and stores
                    ' CODE, with the code column hidden at 94.
                    .Properties.DisplayMember = "DESCRIPTION"
                    .Properties.ValueMember = "CODE"
                    .Properties.Columns("CODE").Visible = False
                End With
            End If
        Catch ex As Exception
            gv.CatchErr(ex, Nothing)
        End Try

    End Sub

    ''' <summary>
    ''' Runs when the issued date or place is validated and checks ctxtAgeProof. If its text is
    ''' empty or only spaces, both issue fields are disabled.
    ''' </summary>
    Private Sub ctxtAgeProof_Validated(sender As Object, e As EventArgs) Handles dtxtIssuedDate.Validated, ctxtIssuedPlace.Validated
        If ctxtAgeProof.Text.Trim <> "" Then
            dtxtIssuedDate.Enabled = True
            ctxtIssuedPlace.Enabled = True
        Else
            dtxtIssuedDate.Enabled = False
            ctxtIssuedPlace.Enabled = False
        End If
    End Sub
End Class
