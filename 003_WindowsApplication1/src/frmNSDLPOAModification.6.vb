' Lets a user edit rows of a POA modification grid and send a scheduling request for the entered
' BO ID. The transmit button works only for the SYSADM user and needs a Yes answer. It sends a
' BEGIN/END command block naming the BO ID and the logged user to general.execute2, then shows the
' reply's message. When the user leaves a grid column, the focused-column handler checks or fills
' cells in the focused row, using the mskey and mskeyval fields. Option Compare Text makes the
' string comparisons in this file case-insensitive.
Option Compare Text
Imports DevExpress.XtraEditors
Imports System.Data.SqlClient
Imports DevExpress.XtraPrinting
Imports DevExpress.Export
Imports DevExpress.XtraGrid.Views.Base
Partial Public Class frmNSDLPOAModification
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' While this is empty (or Nothing, which VB treats as equal to ""), the focused-column handler
    ''' exits before touching the grid.
    ''' </summary>
    Dim mskey As String
    ''' <summary>
    ''' Copied into ISINNO after checkvalue returns True; nothing in this file assigns it.
    ''' </summary>
    Dim mskeyval As String

    Private Sub btnTransmittoDP_Click(sender As Object, e As EventArgs) Handles btnTransmittoDP.Click
        ' Any other user gets no prompt, and the click does nothing.
        If mstrUserID = "SYSADM" Then

            Dim msret As String
            msret = XtraMessageBox.Show("Are You Sure You Want Transmission", "CAPITAL" + Me.Text, MessageBoxButtons.YesNoCancel)
            ' Only Yes goes on; No and Cancel both leave without sending anything.
            If msret = vbYes Then
                Dim addval As New ArrayList
                With addval
                    .Add("BEGIN")
                    ' The procedure name plus the trimmed BO ID is the only statement between
                    ' BEGIN and END; the BY line tags the request with the logged user.
                    .Add("SCHEDULE_NSDL_POA_MODIFICATION " + ctxtBOID.Text.Trim())
                    .Add("END;")
                    .Add("BY : " + CStr(mLoggedUser))
                End With
                Dim stermsg As String = general.execute2("THECALL~VARYENGAL~2", addval, mstrConnName, mstrSchemaName, mConnections(0), 1)
                ' The reply's first two characters are a status code checked against gstrSuccess,
                ' and the rest is the message. Both branches show that message the same way, so
                ' the reply must have at least two characters.
                If stermsg.Substring(0, 2) = gstrSuccess Then

                    Dim shtpvalue As DialogResult = XtraMessageBox.Show(stermsg.Substring(2), "CAPITAL" + Me.Text, MessageBoxButtons.OK)

                Else
                    Dim shtpvalue As DialogResult = XtraMessageBox.Show(stermsg.Substring(2), "CAPITAL" + Me.Text, MessageBoxButtons.OK)
                End If
            Else
                Exit Sub
            End If
        End If


    End Sub

    Private Sub grvwnsdlpoadet_FocusedColumnChanged(sender As Object, e As FocusedColumnChangedEventArgs) Handles grvwnsdlpoadet.FocusedColumnChanged
        Try
            If mskey = "" Then
                Exit Sub
            End If
            If grvwnsdlpoadet.FocusedRowHandle < 0 Then Exit Sub
            ' Leaving MAPINID, or having no previous column, skips every check, including the
            ' new-row step below.
            If e.PrevFocusedColumn Is Nothing OrElse e.PrevFocusedColumn.FieldName = "MAPINID" Then
            Else
                ' Rows with an empty MAPINID are skipped. A Nothing cell would throw here, and the
                ' Catch below logs it.
                If grvwnsdlpoadet.GetRowCellValue(grvwnsdlpoadet.FocusedRowHandle, "MAPINID").ToString().Trim() <> "" Then
                    Dim mskeyname As String
                    If e.PrevFocusedColumn.FieldName = "EXECUTINGBROKERID" Then
                        mskeyname = "POA_BROKER_IDENTIFICATION"
                        validQuery(mskeyname)
                    ElseIf e.PrevFocusedColumn.FieldName = "ISINCODEEQUITY" Then
                        'if the column to be validated is isin
                        Dim mapinid As String = grvwnsdlpoadet.GetRowCellValue(grvwnsdlpoadet.FocusedRowHandle, "MAPINID").ToString().Trim()
                        Dim brokerid As String = grvwnsdlpoadet.GetRowCellValue(grvwnsdlpoadet.FocusedRowHandle, "EXECUTINGBROKERID").ToString().Trim()
                        Dim isincode As String = grvwnsdlpoadet.GetRowCellValue(grvwnsdlpoadet.FocusedRowHandle, "ISINCODEEQUITY").ToString().Trim()
                        Dim ll As Integer
                        ' The ISIN is a duplicate when another row has the same ISIN, MAPINID and
                        ' broker. The other rows' values are not trimmed, so "ABC " does not match
                        ' "ABC". On a match the ISIN cell is cleared and checking stops.
                        For ll = 0 To grvwnsdlpoadet.RowCount - 1
                            If ll <> grvwnsdlpoadet.FocusedRowHandle Then
                                If grvwnsdlpoadet.GetRowCellValue(ll, "ISINCODEEQUITY").ToString() = isincode And grvwnsdlpoadet.GetRowCellValue(ll, "MAPINID").ToString() = mapinid And grvwnsdlpoadet.GetRowCellValue(ll, "EXECUTINGBROKERID").ToString() = brokerid Then
                                    Dim shtpvalue As DialogResult = XtraMessageBox.Show(gstrDuplicateMsg, "CAPITAL" + Me.Text)
                                    grvwnsdlpoadet.SetRowCellValue(grvwnsdlpoadet.FocusedRowHandle, "ISINCODEEQUITY", "")
                                    Exit Sub
                                End If
                            End If
                        Next

                        ' The typed text is used as a prefix of ISIN_DESC: typing "ABC" matches
                        ' any description starting with ABC.
                        Dim msqrystr As String = "select isinnumber from client2.nsdlisindet where ISIN_DESC like :ISIN || '%'"
                        Dim isinvalue As String = grvwnsdlpoadet.GetRowCellValue(grvwnsdlpoadet.FocusedRowHandle, "ISINCODEEQUITY").ToString()
                        mskeyname = ""
                        If checkvalue(msqrystr, isinvalue, mskeyname) Then
                            grvwnsdlpoadet.SetRowCellValue(grvwnsdlpoadet.FocusedRowHandle, "ISINNO", mskeyval)
                        End If
                    ElseIf Convert.ToString(grvwnsdlpoadet.GetRowCellValue(grvwnsdlpoadet.FocusedRowHandle, "DATE")) <> "" Then
                        If grvwnsdlpoadet.GetRowCellValue(grvwnsdlpoadet.FocusedRowHandle, "DATE") <> "" Then
                            ' EXPIRYDATE gets DATE's first character; a DATE of "I" gives "I".
                            grvwnsdlpoadet.SetRowCellValue(grvwnsdlpoadet.FocusedRowHandle, "EXPIRYDATE", grvwnsdlpoadet.GetRowCellValue(grvwnsdlpoadet.FocusedRowHandle, "DATE").ToString().Substring(0, 1))
                            ' When DATE is exactly "I", a null or blank TODATE is filled with
                            ' today's date in gstrdateformat.
                            If grvwnsdlpoadet.GetRowCellValue(grvwnsdlpoadet.FocusedRowHandle, "DATE").Trim = "I" Then
                                If IsDBNull(grvwnsdlpoadet.GetRowCellValue(grvwnsdlpoadet.FocusedRowHandle, "TODATE")) = True Then
                                    grvwnsdlpoadet.SetRowCellValue(grvwnsdlpoadet.FocusedRowHandle, "TODATE", Format(Now, gstrdateformat))
                                Else
                                    If grvwnsdlpoadet.GetRowCellValue(grvwnsdlpoadet.FocusedRowHandle, "TODATE").Trim = "" Then
                                        grvwnsdlpoadet.SetRowCellValue(grvwnsdlpoadet.FocusedRowHandle, "TODATE", Format(Now, gstrdateformat))
                                    End If
                                End If
                            End If
                        End If
                    ElseIf grvwnsdlpoadet.GetRowCellValue(grvwnsdlpoadet.FocusedRowHandle, "EXECUTINGBROKERID") <> "" Then
                        ' Reached only when DATE is empty: PLEDGENO takes the broker ID's first
                        ' character.
                        grvwnsdlpoadet.SetRowCellValue(grvwnsdlpoadet.FocusedRowHandle, "PLEDGENO", grvwnsdlpoadet.GetRowCellValue(grvwnsdlpoadet.FocusedRowHandle, "EXECUTINGBROKERID").ToString().Substring(0, 1))
                    End If
                    ' Moving into TODATE on the last row adds a new row and moves to it, so entry
                    ' can continue down the grid.
                    If grvwnsdlpoadet.FocusedColumn.FieldName = "TODATE" Then
                        If grvwnsdlpoadet.FocusedRowHandle = grvwnsdlpoadet.RowCount - 1 Then
                            grvwnsdlpoadet.AddNewRow()
                            grvwnsdlpoadet.RefreshData()
                            grvwnsdlpoadet.MoveLast()
                        End If
                    End If
                End If
            End If

        Catch ex As Exception
            ' Errors are only logged; the user sees no message.
            CreateLogFiles(ex, Me)
        End Try
    End Sub

    Private Delegate Sub MyDelegate1()
    Private Delegate Sub MyDelegate2()
    Private Delegate Sub MyDelegate3()
    Private Delegate Sub MyDelegate4()
    Private Delegate Sub MyDelegate5()
End Class
