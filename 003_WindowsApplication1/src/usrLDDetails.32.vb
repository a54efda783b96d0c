' Handles input on a user control that holds a firm grid, four numbered rows of jobbing, delivery,
' options, futures and SLBM rate fields, and a sub-broker validity date. Every event handler
' returns at once while frmpBoxGlobal.txtAcGroup is empty. Each jobbing field, once validated,
' fills its row's other rates and sets the percent labels. The date handler unlocks the four
' sub-broker groups only after the jobbing/brokerage grid has a data source. Option Compare Text
' makes the string comparisons below case-insensitive.
Option Compare Text
Imports DevExpress.XtraGrid.Views.Grid
Imports System.Data.OleDb
Imports System.Data.SqlClient
Partial Public Class UsrLDDetails
    Inherits DevExpress.XtraEditors.XtraUserControl

    ''' <summary>
    ''' Used only by fncExistence; if it is Nothing there, the call throws, ErrorHandler reports it
    ''' and the function returns False.
    ''' </summary>
    Private ccmMasterLookup As TORVEDOR.clsMasterLookup

    ''' <summary>
    ''' Returns True when the query from getLDDPmaster, built with iFYID, uid and the given name,
    ''' value and where clause, yields at least one row through getFill. On any exception
    ''' ErrorHandler runs and the function leaves the Try without a Return, so it yields the Boolean
    ''' default False.
    ''' </summary>
    Private Function fncExistence(ByVal sSelectname As String, ByVal sSelectValue As String, ByVal sWhere As String) As Boolean
        Try
            Dim sqlstring As String = String.Empty
            Dim lDt As DataTable = Nothing
            sqlstring = ccmMasterLookup.getLDDPmaster(iFYID, 3, sSelectname, sSelectValue, "", uid, sWhere)
            lDt = getFill(sqlstring, uid)
            If lDt.Rows.Count > 0 Then
                Return True
            Else
                Return False
            End If
        Catch ex As Exception
            ErrorHandler(ex, Nothing)
        End Try
    End Function

    ''' <summary>
    ''' The event fires with the new value before it is committed. Only the first visible column
    ''' reacts, and only when its new value is 1. The row is taken from FocusedRowHandle, not from
    ''' the event arguments.
    ''' </summary>
    Private Sub grVwfirmdetails_CellValueChanging(sender As Object, e As DevExpress.XtraGrid.Views.Base.CellValueChangedEventArgs) Handles grVwfirmdetails.CellValueChanging
        Dim rowhandle As Integer = 0
        Dim brcode As String = String.Empty


        Try
            If frmpBoxGlobal.txtAcGroup = "" Then Exit Sub
            rowhandle = grVwfirmdetails.FocusedRowHandle
            If e.Column.VisibleIndex = 0 Then
                If e.Value = 1 Then
                    brcode = grVwfirmdetails.GetRowCellValue(rowhandle, "Code")


                    ' Passes that row's Code cell to setfirmdetailsvalue.
                    setfirmdetailsvalue(brcode)

                End If
            End If


        Catch ex As Exception
            ErrorHandler(ex, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' The jobbing rate becomes the default for the row's other four rates. A field is overwritten
    ''' only when Val of its trimmed text is 0, so blank, zero or non-numeric text is replaced. For
    ''' example, jobbing "0.05" with delivery "" and options "0.03" leaves delivery "0.05" and
    ''' options "0.03". The handlers for rows 2 to 4 repeat this logic with their own suffix, so a
    ''' change must be made in all four.
    ''' </summary>
    Private Sub ntxtjobbing1_Validated(sender As Object, e As System.EventArgs) Handles ntxtjobbing1.Validated
        Try
            If frmpBoxGlobal.txtAcGroup = "" Then Exit Sub
            ' An empty jobbing field leaves the sibling rates and labels as they are.
            If sender.text = "" Then Exit Sub
            If ntxtjobbing1.Text <> "" Then
                If Val(ntxtdelivery1.Text.Trim) = 0 Then
                    ntxtdelivery1.Text = ntxtjobbing1.Text
                End If
                If Val(ntxtoptions1.Text.Trim) = 0 Then
                    ntxtoptions1.Text = ntxtjobbing1.Text
                End If
                If Val(ntxtfutures1.Text.Trim) = 0 Then
                    ntxtfutures1.Text = ntxtjobbing1.Text
                End If
                If Val(ntxtSLBM1.Text.Trim) = 0 Then
                    ntxtSLBM1.Text = ntxtjobbing1.Text
                End If
                ' The labels are set whenever jobbing is non-empty, whether or not any value was
                ' copied.
                lejobbing1per.Text = "%"
                leoptions1per.Text = "%"
                lefutures1per.Text = "%"
                ledelivery1per.Text = "%"
                leSLBM1per.Text = "%"
            End If

        Catch ex As Exception
            ErrorHandler(ex, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' Same defaulting as row 1, applied to the row 2 fields.
    ''' </summary>
    Private Sub ntxtjobbing2_Validated(sender As Object, e As System.EventArgs) Handles ntxtjobbing2.Validated
        Try
            If frmpBoxGlobal.txtAcGroup = "" Then Exit Sub
            If sender.text = "" Then Exit Sub
            If ntxtjobbing2.Text <> "" Then
                If Val(ntxtdelivery2.Text.Trim) = 0 Then
                    ntxtdelivery2.Text = ntxtjobbing2.Text
                End If
                If Val(ntxtoptions2.Text.Trim) = 0 Then
                    ntxtoptions2.Text = ntxtjobbing2.Text
                End If
                If Val(ntxtfutures2.Text.Trim) = 0 Then
                    ntxtfutures2.Text = ntxtjobbing2.Text
                End If
                If Val(ntxtSLBM2.Text.Trim) = 0 Then
                    ntxtSLBM2.Text = ntxtjobbing2.Text
                End If
                lejobbing2per.Text = "%"
                leoptions2per.Text = "%"
                lefutures2per.Text = "%"
                ledelivery2per.Text = "%"
                leSLBM2per.Text = "%"
            End If

        Catch ex As Exception
            ErrorHandler(ex, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' Same defaulting as row 1, applied to the row 3 fields.
    ''' </summary>
    Private Sub ntxtjobbing3_Validated(sender As Object, e As System.EventArgs) Handles ntxtjobbing3.Validated
        Try
            If frmpBoxGlobal.txtAcGroup = "" Then Exit Sub
            If sender.text = "" Then Exit Sub
            If ntxtjobbing3.Text <> "" Then
                If Val(ntxtdelivery3.Text.Trim) = 0 Then
                    ntxtdelivery3.Text = ntxtjobbing3.Text
                End If
                If Val(ntxtoptions3.Text.Trim) = 0 Then
                    ntxtoptions3.Text = ntxtjobbing3.Text
                End If
                If Val(ntxtfutures3.Text.Trim) = 0 Then
                    ntxtfutures3.Text = ntxtjobbing3.Text
                End If
                If Val(ntxtSLBM3.Text.Trim) = 0 Then
                    ntxtSLBM3.Text = ntxtjobbing3.Text
                End If
                lejobbing3per.Text = "%"
                leoptions3per.Text = "%"
                lefutures3per.Text = "%"
                ledelivery3per.Text = "%"
                leSLBM3per.Text = "%"
            End If

        Catch ex As Exception
            ErrorHandler(ex, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' Same defaulting as row 1, applied to the row 4 fields.
    ''' </summary>
    Private Sub ntxtjobbing4_Validated(sender As Object, e As System.EventArgs) Handles ntxtjobbing4.Validated
        Try
            If frmpBoxGlobal.txtAcGroup = "" Then Exit Sub
            If sender.text = "" Then Exit Sub
            If ntxtjobbing4.Text <> "" Then
                If Val(ntxtdelivery4.Text.Trim) = 0 Then
                    ntxtdelivery4.Text = ntxtjobbing4.Text
                End If
                If Val(ntxtoptions4.Text.Trim) = 0 Then
                    ntxtoptions4.Text = ntxtjobbing4.Text
                End If
                If Val(ntxtfutures4.Text.Trim) = 0 Then
                    ntxtfutures4.Text = ntxtjobbing4.Text
                End If
                If Val(ntxtSLBM4.Text.Trim) = 0 Then
                    ntxtSLBM4.Text = ntxtjobbing4.Text
                End If
                lejobbing4per.Text = "%"
                leoptions4per.Text = "%"
                lefutures4per.Text = "%"
                ledelivery4per.Text = "%"
                leSLBM4per.Text = "%"
            End If

        Catch ex As Exception
            ErrorHandler(ex, Nothing)
        End Try
    End Sub
    ''' <summary>
    ''' Validating the sub-broker date toggles four group boxes and four code fields together. The
    ''' code fields use the names ctxtsubcode1/2 and ctxtldsubcode3/4, so both patterns must be
    ''' kept.
    ''' </summary>
    Friend Sub ddpldsubbrokvaliddate_Validated(sender As System.Object, e As System.EventArgs) Handles ddpldsubbrokvaliddate.Validated
        If frmpBoxGlobal.txtAcGroup = "" Then Exit Sub
        ' These guards run outside the Try. Because of Option Compare Text, "nsecash" also
        ' matches.
        If gTVO = "NSECASH" Then Exit Sub
        Try

            ' "__/__/____" is what the masked date shows when nothing has been typed, so it counts
            ' as blank.
            If ddpldsubbrokvaliddate.Text = "" Or ddpldsubbrokvaliddate.Text = "__/__/____" Then
                grpldsubbrokerdetailes1.Enabled = False
                grpldsubbrokerdetailes2.Enabled = False
                grpldsubbrokerdetailes3.Enabled = False
                grpldsubbrokerdetailes4.Enabled = False
                ctxtsubcode1.Enabled = False
                ctxtsubcode2.Enabled = False
                ctxtldsubcode3.Enabled = False
                ctxtldsubcode4.Enabled = False
            Else
                ' A date is accepted only once the brokerage grid has a data source. Otherwise the
                ' date is cleared, Enter is kept from moving on, and focus goes back to the firm
                ' name. The groups keep whatever enabled state they had before.
                If grvwldjobbingbrokerage.DataSource Is Nothing Then
                    DevExpress.XtraEditors.XtraMessageBox.Show("Jobbing / Brokerage Must be fill", "STOPPER")
                    ddpldsubbrokvaliddate.Text = ""
                    ddpldsubbrokvaliddate.EnterMoveNextControl = False
                    leldfirmname.Focus()
                Else

                    grpldsubbrokerdetailes1.Enabled = True
                    grpldsubbrokerdetailes2.Enabled = True
                    grpldsubbrokerdetailes3.Enabled = True
                    grpldsubbrokerdetailes4.Enabled = True

                    ctxtsubcode1.Enabled = True
                    ctxtsubcode2.Enabled = True
                    ctxtldsubcode3.Enabled = True
                    ctxtldsubcode4.Enabled = True

                    ' Moves the user straight into the first sub-broker code.
                    ctxtsubcode1.Focus()
                End If

            End If

        Catch ex As Exception
            ErrorHandler(ex, Nothing)
        End Try
    End Sub
End Class
