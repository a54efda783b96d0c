' Sets case-insensitive string comparison for the UsrLDDetails handlers below, so every string =
' in them, including the dealer-code and property checks, ignores case. The handlers cover four
' jobs: an F2 lookup on a grid editor, copying three header values with their percentage labels
' into the rows of grVwldsubbrk1and2 on validation, and loading the nominee state lookup from the
' database. The three Validating handlers share one pattern: they do nothing without a dealer code
' and require ctxtsubcode1 first. They then either write the new value into rows or replace only
' cells that still hold the previous value kept on g_User.
Option Compare Text

Imports CCMService.Common
Imports CCMService.Authentication
Imports CCMService.Entity
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.Utils

Partial Public Class UsrLDDetails
    Inherits DevExpress.XtraEditors.XtraUserControl


    Private Sub Repoldsubbrk1and2_KeyDown(sender As Object, e As KeyEventArgs) Handles Repoldsubbrk1and2.KeyDown
        ' Created before the Try so the Finally disposes it even when an Exit Sub inside the Try
        ' leaves early.
        Dim frm As New frmCommonSearch

        Try

            If g_User.dealercode = "" Then Exit Sub

            ' The search type and the two condition globals are set before the modal dialog opens,
            ' and the type is cleared once it closes, so they apply only to this search.
            If e.KeyCode = Keys.F2 Then
                g_SearchType = clsLanguage.Val(1164020)
                pccmpyquyCondition = leldfirmname.EditValue.ToString
                pcCustomCondition = ctxtldbranchcode.Text

                frm.ShowDialog(Me)
                g_SearchType = ""
                If frm.pcSearchRetString = "" Then Exit Sub
                ' The editor receives the second field of the split result. A returned string
                ' without the separator gives one element, so indexing throws and the Catch
                ' reports it.
                Dim strSearchRetString() As String = Split(frm.pcSearchRetString, clsLanguage.Val(5304), -1, CompareMethod.Text)

                sender.Value = strSearchRetString(1)
            End If
        Catch ex As Exception
            clsCommon.DisplayError(ex, Nothing)
        Finally
            frm.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Pushes the delivery value into the grid rows. If the late-bound property matches the
    ''' expected value, rows are overwritten, or only matched when an old value is recorded.
    ''' Otherwise only rows still holding g_User.mnOlddel1 are replaced.
    ''' </summary>
    Private Sub ntxtdelivery1_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles ntxtdelivery1.Validating

        Try
            If g_User.dealercode = "" Then Exit Sub

            ' With no sub code the entry is cleared and focus moves back, so grid rows never
            ' receive a value without it.
            If ctxtsubcode1.Text.Trim = "" Then
                XtraMessageBox.Show(clsLanguage.Val(1693538), clsLanguage.Val(1693577))
                sender.Value = ""
                ctxtsubcode1.Focus()
                Exit Sub
            End If

            If CallByName(sender, clsLanguage.Val(71271), CallType.Get) = clsLanguage.Val(1412528) Then

                For Ctr As Integer = 0 To grVwldsubbrk1and2.RowCount - 1

                    ' Reads the same property of the unchanged sender again, so every row takes
                    ' the same branch as the outer check.
                    Dim XX As Object = CallByName(sender, clsLanguage.Val(71271), CallType.Get)

                    If XX = clsLanguage.Val(1412528) Then
                        ' A zero old value overwrites every row. Otherwise only matching rows
                        ' change: with an old value of 5 and a new entry of 7, cells holding 5
                        ' become 7 and a cell holding 3 stays.
                        If g_User.mnOlddel1 = 0 Then
                            grVwldsubbrk1and2.SetRowCellValue(Ctr, clsLanguage.Val(1502869), sender.Value.ToString.Trim)
                        Else
                            If Not IsDBNull(grVwldsubbrk1and2.GetRowCellValue(Ctr, clsLanguage.Val(1502869))) AndAlso grVwldsubbrk1and2.GetRowCellValue(Ctr, clsLanguage.Val(1502869)) = g_User.mnOlddel1 Then
                                grVwldsubbrk1and2.SetRowCellValue(Ctr, clsLanguage.Val(1502869), sender.Value.ToString.Trim)
                            End If
                        End If


                        ' The percentage label is written to every row of this branch, whether or
                        ' not the value cell changed.
                        grVwldsubbrk1and2.SetRowCellValue(Ctr, clsLanguage.Val(1502925), ledelivery1per.Text)
                    End If

                Next
            Else
                For Ctr As Integer = 0 To grVwldsubbrk1and2.RowCount - 1
                    ' Null cells are skipped before being compared with the old value.
                    If Not IsDBNull(grVwldsubbrk1and2.GetRowCellValue(Ctr, clsLanguage.Val(1502869))) Then
                        If grVwldsubbrk1and2.GetRowCellValue(Ctr, clsLanguage.Val(1502869)) = g_User.mnOlddel1 Then
                            grVwldsubbrk1and2.SetRowCellValue(Ctr, clsLanguage.Val(1502869), sender.Value.ToString.Trim)
                        End If
                    End If
                    ' Unlike the value column, the percentage column is set on every row here as
                    ' well.
                    grVwldsubbrk1and2.SetRowCellValue(Ctr, clsLanguage.Val(1502925), ledelivery1per.Text)
                Next
            End If

        Catch ex As Exception
            clsCommon.DisplayError(ex, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' Same flow as the delivery handler, but for the futures columns and g_User.mnOldfut1. The
    ''' dealer-code check here sits outside the Try.
    ''' </summary>
    Private Sub ntxtfutures1_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles ntxtfutures1.Validating

        If g_User.dealercode = "" Then Exit Sub


        Try

            If ctxtsubcode1.Text.Trim = "" Then
                Dim DR As DialogResult = XtraMessageBox.Show(clsLanguage.Val(1693538), clsLanguage.Val(1693577))
                sender.Value = ""
                ctxtsubcode1.Focus()
                Exit Sub
            End If

            If CallByName(sender, clsLanguage.Val(71271), CallType.Get) = clsLanguage.Val(1412564) Then

                For Ctr As Integer = 0 To grVwldsubbrk1and2.RowCount - 1

                    Dim XX As Object = CallByName(sender, clsLanguage.Val(71271), CallType.Get)

                    If XX = clsLanguage.Val(1412564) Then
                        If g_User.mnOldfut1 = 0 Then
                            ' The new value is read through a late-bound property call instead of
                            ' sender.Value.
                            grVwldsubbrk1and2.SetRowCellValue(Ctr, clsLanguage.Val(1502996), CallByName(sender, clsLanguage.Val(1696643), CallType.Get).ToString.Trim)
                        Else
                            If Not IsDBNull(grVwldsubbrk1and2.GetRowCellValue(Ctr, clsLanguage.Val(1502996))) AndAlso grVwldsubbrk1and2.GetRowCellValue(Ctr, clsLanguage.Val(1502996)) = g_User.mnOldfut1 Then
                                grVwldsubbrk1and2.SetRowCellValue(Ctr, clsLanguage.Val(1502996), CallByName(sender, clsLanguage.Val(1696643), CallType.Get).ToString.Trim)
                            End If
                        End If

                        grVwldsubbrk1and2.SetRowCellValue(Ctr, clsLanguage.Val(1503050), lefutures1per.Text)
                    End If

                Next
            Else
                For Ctr As Integer = 0 To grVwldsubbrk1and2.RowCount - 1
                    If Not IsDBNull(grVwldsubbrk1and2.GetRowCellValue(Ctr, clsLanguage.Val(1502996))) Then
                        If grVwldsubbrk1and2.GetRowCellValue(Ctr, clsLanguage.Val(1502996)) = g_User.mnOldfut1 Then
                            grVwldsubbrk1and2.SetRowCellValue(Ctr, clsLanguage.Val(1502996), CallByName(sender, clsLanguage.Val(1696643), CallType.Get).ToString.Trim)
                        End If
                    End If
                    grVwldsubbrk1and2.SetRowCellValue(Ctr, clsLanguage.Val(1503050), lefutures1per.Text)
                Next
            End If

        Catch ex As Exception
            clsCommon.DisplayError(ex, Nothing)
        End Try

    End Sub

    ''' <summary>
    ''' Same flow for the options columns and g_User.mnOldopt1.
    ''' </summary>
    Private Sub ntxtoptions1_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles ntxtoptions1.Validating

        If g_User.dealercode = "" Then Exit Sub


        Try
            ' Returns before any check when a property of the current value reads empty, so
            ' clearing the field leaves the grid untouched.
            If CallByName(sender.Value, clsLanguage.Val(1366179), CallType.Get) = "" Then Exit Sub
            If ctxtsubcode1.Text.Trim = "" Then
                Dim DR As DialogResult = XtraMessageBox.Show(clsLanguage.Val(1693538), clsLanguage.Val(1693577))
                sender.Value = ""
                ctxtsubcode1.Focus()
                Exit Sub
            End If
            If CallByName(sender, clsLanguage.Val(71271), CallType.Get) = clsLanguage.Val(1412598) Then



                For Ctr As Integer = 0 To grVwldsubbrk1and2.RowCount - 1

                    Dim XX As Object = CallByName(sender, clsLanguage.Val(71271), CallType.Get)

                    If XX = clsLanguage.Val(1412598) Then
                        If g_User.mnOldopt1 = 0 Then
                            grVwldsubbrk1and2.SetRowCellValue(Ctr, clsLanguage.Val(1503113), CallByName(sender, clsLanguage.Val(1696643), CallType.Get).ToString.Trim)
                        Else
                            If Not IsDBNull(grVwldsubbrk1and2.GetRowCellValue(Ctr, clsLanguage.Val(1503113))) AndAlso grVwldsubbrk1and2.GetRowCellValue(Ctr, clsLanguage.Val(1503113)) = g_User.mnOldopt1 Then
                                grVwldsubbrk1and2.SetRowCellValue(Ctr, clsLanguage.Val(1503113), CallByName(sender, clsLanguage.Val(1696643), CallType.Get).ToString.Trim)
                            End If
                        End If

                        grVwldsubbrk1and2.SetRowCellValue(Ctr, clsLanguage.Val(1503167), leoptions1per.Text)
                    End If

                Next
            Else
                For Ctr As Integer = 0 To grVwldsubbrk1and2.RowCount - 1
                    If Not IsDBNull(grVwldsubbrk1and2.GetRowCellValue(Ctr, clsLanguage.Val(1503113))) Then
                        If grVwldsubbrk1and2.GetRowCellValue(Ctr, clsLanguage.Val(1503113)) = g_User.mnOldopt1 Then
                            grVwldsubbrk1and2.SetRowCellValue(Ctr, clsLanguage.Val(1503113), CallByName(sender, clsLanguage.Val(1696643), CallType.Get).ToString.Trim)
                        End If
                    End If
                    grVwldsubbrk1and2.SetRowCellValue(Ctr, clsLanguage.Val(1503167), leoptions1per.Text)
                Next
            End If

        Catch ex As Exception
            clsCommon.DisplayError(ex, Nothing)
        End Try

    End Sub


    ''' <summary>
    ''' Fills the nominee state lookup with the states of the country typed in ctxtldnomineecountry.
    ''' </summary>
    Private Sub leldnomineestate_HandleCreated(sender As Object, e As EventArgs) Handles leldnomineestate.HandleCreated
        Dim strSql As String = String.Empty
        Dim strDNSql As String = String.Empty
        Try
            With leldnomineestate
                ' Clearing the source first makes the following check always true, so the list is
                ' queried again every time the handle is created.
                .Properties.DataSource = Nothing
                If .Properties.DataSource Is Nothing Then
                    strSql = strSql & "SELECT STATECODE ,'State Code  :' || rpad(STATECODE,5,' ') ||  'State Desc  :' ||  STATEDESC AS STATEDESC   FROM STATEMASTER "
                    ' Doubling single quotes keeps the country text inside the SQL literal.
                    strSql = strSql & " WHERE CTRYCODE ='" & ctxtldnomineecountry.Text.Replace("'", "''") & "'"
                    strSql = strSql & " ORDER BY CTRYCODE,STATEDESC"

                    ' When encrypted connections are on, a fresh random key is appended after
                    ' ORDER BY and the whole statement is encrypted before it is sent.
                    If g_EncryptedConnectionString = 1 Then
                        g_EncryptionKey = NextRandomSingle()
                        strSql += " WITH KEY " & g_EncryptionKey
                        ' The key clause is cut out before logging, so the log shows the plain
                        ' query without it.
                        Logger.WriteLog(LogCategory.INF, "strSql : " & strSql.Replace(" WITH KEY " & g_EncryptionKey, ""))
                        strSql = CommonCryptoEngine.EncryptSql(strSql, clsLanguage.Val(38056))
                    End If

                    .Properties.DataSource = clsDBConnection.GetDataTable(strSql, g_ConnectionString, g_DatabaseProvider, g_DatabaseNames(0), strDNSql, g_EncryptedConnectionString).DefaultView
                    .Properties.SearchMode = SearchMode.AutoComplete
                    ' AutoComplete with the drop-down never shown lets the user type to match a
                    ' state without a popup list.
                    .Properties.ShowDropDown = ShowDropDown.Never
                    .Properties.ShowPopupShadow = False
                    ' A handle can be created more than once, so the column is added only when
                    ' none exists yet.
                    If .Properties.Columns.Count = 0 Then
                        .Properties.Columns.Add(New LookUpColumnInfo("STATEDESC", 20, clsLanguage.Val(1241822)))
                    End If
                    .Properties.DisplayMember = "STATEDESC"
                    ' Display and value members are the same column, so the edit value is the
                    ' combined code-and-description label, not the bare state code.
                    .Properties.ValueMember = "STATEDESC"
                End If

            End With

        Catch ex As Exception
            clsCommon.DisplayError(ex, Nothing)
        End Try

    End Sub

    ''' <summary>
    ''' Returns a uniformly spread Single in the range 0 up to but not including 1, drawn from the
    ''' cryptographic generator.
    ''' </summary>
    Private Shared Function NextRandomSingle() As Single
        Dim bytes(3) As Byte
        Using rng As System.Security.Cryptography.RandomNumberGenerator = System.Security.Cryptography.RandomNumberGenerator.Create()
            rng.GetBytes(bytes)
        End Using
        ' Shifting right by 8 keeps the top 24 bits, which a Single holds exactly. Dividing by
        ' 2^24 maps them into range: 0xFFFFFFFF becomes 16777215, giving about 0.99999994, and
        ' all-zero bytes give 0.
        Return CSng((BitConverter.ToUInt32(bytes, 0) >> 8) / 16777216.0R)
    End Function
End Class
