' Lets the user pick a work mode from the leOption lookup, then tick grid rows to mark clients as
' verified or transmitted, and shows the signature images for the clicked client. The lookup's
' single entry is built once, from a TRADEDATA query, when its handle is created. That query may
' be salted and encrypted before it runs. Checkbox changes flip VerifyPAN and status on the
' matching row and keep a running total in mncount, shown in lblText2. Validating the lookup sets
' which date panel, email button and save button are available. Clicking a row sizes the picture
' boxes by clientdetId and loads the images through setimage. Option Compare Text makes every
' string comparison below case-insensitive.
Option Compare Text

Imports CCMService.Entity
Imports DevExpress.XtraEditors
Imports System.Security.Cryptography
Imports CCMService.Common
Partial Public Class frmClientVerifyTransmit
    Inherits DevExpress.XtraEditors.XtraForm

    Dim UserMod_Sql As String
    Dim cmbcategory As String

    ''' <summary>
    ''' Binds the lookup the first time its handle exists; the DataSource check stops a recreated
    ''' handle from running the query again and adding a second Description column.
    ''' </summary>
    Private Sub leOption_HandleCreated(sender As Object, e As System.EventArgs) Handles leOption.HandleCreated
        Dim Sql As String = ""
        Dim ErrMsg As String = ""
        Try
            With leOption

                If .Properties.DataSource Is Nothing Then

                    ' The query yields at most one row ('Verify Pan'), and only if some trade is
                    ' still unverified; with no such trade the lookup is empty. BONDS also
                    ' requires a matching BORDERTRADEDATA row; any other cmbcategory value,
                    ' Nothing included, skips the join.
                    If cmbcategory = "BONDS" Then
                        Sql &= " SELECT  DISTINCT 'Verify Pan' As Description FROM TRADEDATA tDataVerify"
                        Sql &= " JOIN BORDERTRADEDATA bData ON bData.TRADEDATAID = tDataVerify.transactionid"
                        ' CDSL marks an unverified trade with '0', other client types with NULL,
                        ' so the filter differs by type.
                        If mClientType = "CDSL" Then
                            Sql &= " WHERE Verified ='0'"
                        Else
                            Sql &= " WHERE Verified is null"
                        End If

                    Else
                        Sql &= " SELECT  DISTINCT 'Verify Pan' As Description"
                        Sql &= " FROM TRADEDATA tDataVerify "
                        If mClientType = "CDSL" Then
                            Sql &= " WHERE Verified ='0'"
                        Else
                            Sql &= " WHERE Verified is null"
                        End If

                    End If
                    ' A random suffix is added after the salt marker, so two runs of the same
                    ' query encrypt different text; both plain and encrypted forms are logged.
                    If gEnableEncryption = 1 Then
                        Rnd1 = Rnd()
                        Sql = Sql & "<SQL_SALT>" & Rnd1
                        Logger.WriteLog(LogCategory.Encrypted, "PAN : " & Sql)
                        Sql = CommonCryptoEngine.EncryptSql(Sql, "<SQL_ENCRYPTION_KEY>")
                        Logger.WriteLog(LogCategory.Encrypted, "Encrypted PAN : " & Sql)
                    End If
                    ' The same encryption flag goes to GetDataTableSQL along with the query.
                    .Properties.DataSource = clexp.GetDataTableSQL(Sql, ConString, conUser, conPass(0), ErrMsg, gEnableEncryption).DefaultView
                    .Properties.ShowPopupShadow = False
                    .Properties.SearchMode = DevExpress.XtraEditors.Controls.SearchMode.AutoComplete
                    ' The list never drops down: typed text autocompletes against the rows, and
                    ' Space closes the editor.
                    .Properties.ShowDropDown = DevExpress.XtraEditors.Controls.ShowDropDown.Never
                    .Properties.CloseUpKey = New DevExpress.Utils.KeyShortcut(Keys.Space)
                    Dim aleColumnOpt As Integer = .Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("Description", 8, "Description"))
                    ' Display and value are both Description, so leOption.Text holds the exact
                    ' option string that the other handlers compare.
                    .Properties.DisplayMember = "Description"
                    .Properties.ValueMember = "Description"
                End If
            End With
        Catch ex As Exception
            ' If the query throws, DataSource is still Nothing, so the next handle creation tries
            ' again.
            CreateLogFile(ex, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' Toggles the focused client. The lookup's text decides whether status is stored as 0/1 or as
    ''' text.
    ''' </summary>
    Private Sub RepTransmitUnverify_CheckStateChanged(sender As Object, e As System.EventArgs) Handles RepTransmitUnverify.CheckStateChanged

        If Me.leOption.Text = "Transmitted" Or Me.leOption.Text = "Transmitted Trans Date" Then

            If grVwVerifyClient.FocusedRowHandle >= 0 Then
                Dim lastFocusedRowHandle = grVwVerifyClient.GetRowCellValue(grVwVerifyClient.FocusedRowHandle, "BOID").ToString
                ' Finds the first row whose first column equals the focused BOID; this assumes
                ' column 0 holds BOID.
                Dim rowHandle As Integer = grVwVerifyClient.LocateByValue(0, grVwVerifyClient.Columns(0), lastFocusedRowHandle)
                With grVwVerifyClient
                    ' A row at 1 goes to 0 and the count drops; otherwise it goes to 1 and the
                    ' count rises. For example, a count of 5 and an unticked row give 6.
                    If .GetRowCellValue(rowHandle, "VerifyPAN") = 1 Then
                        .SetRowCellValue(rowHandle, "VerifyPAN", 0)
                        .SetRowCellValue(rowHandle, "status", 0)
                        mncount -= 1
                    Else
                        .SetRowCellValue(rowHandle, "VerifyPAN", 1)
                        .SetRowCellValue(rowHandle, "status", 1)
                        mncount += 1
                    End If

                End With


            End If
            ' The label is refreshed even when no row is focused.
            lblText2.Text = "Transmitted Clients " & mncount

        ElseIf Me.leOption.Text = "Generate EBR" Or Me.leOption.Text = "Verify Pan" Then
            If grVwVerifyClient.FocusedRowHandle >= 0 Then
                Dim lastFocusedRowHandle = grVwVerifyClient.GetRowCellValue(grVwVerifyClient.FocusedRowHandle, "BOID").ToString
                Dim rowHandle As Integer = grVwVerifyClient.LocateByValue(0, grVwVerifyClient.Columns(0), lastFocusedRowHandle)
                With grVwVerifyClient
                    ' LocateByValue returns a negative handle when no row matches, and then
                    ' nothing changes.
                    If rowHandle >= 0 Then
                        If .GetRowCellValue(rowHandle, "VerifyPAN") = 1 Then
                            .SetRowCellValue(rowHandle, "VerifyPAN", 0)
                            .SetRowCellValue(rowHandle, "status", "Not Transmitted")
                            .SetRowCellValue(rowHandle, "ledate", "Not Transmitted")
                            mncount -= 1

                        Else
                            .SetRowCellValue(rowHandle, "VerifyPAN", 1)
                            .SetRowCellValue(rowHandle, "status", "Transmitted")
                            ' Month-first date; for example, the second of March gives 03/02/ and
                            ' the year.
                            .SetRowCellValue(rowHandle, "ledate", Format(Now, "MM/dd/yyyy"))
                            mncount += 1
                        End If
                    End If

                End With

                lblText2.Text = "Transmitted Clients " & mncount
            End If
        End If

    End Sub

    ''' <summary>
    ''' Leaving the lookup hands focus to Refresh so the chosen mode can be loaded.
    ''' </summary>
    Private Sub leOption_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles leOption.Validating
        cmdRefresh.Enabled = True
        cmdRefresh.Focus()

        If Me.leOption.Text = "Verify Pan" Or Me.leOption.Text = "Transmitted Trans Date" Then
            Pnldate.Visible = True
        ElseIf Me.leOption.Text = "Generate EBR" And mClientType = "CDSL" Then
            Pnldate.Visible = True
        Else
            Pnldate.Visible = False
        End If

        ' The parentheses are needed: And binds tighter than Or, so without them Pan Update would
        ' show the email button for any client type. Save is disabled here and not re-enabled in
        ' this handler.
        If (Me.leOption.Text = "Pan Update" Or Me.leOption.Text = "Generate EBR") And mClientType = "CDSL" Then
            btnsendemail.Visible = True
            cmdSave.Enabled = False
        Else
            btnsendemail.Visible = False
        End If
    End Sub


    Private Sub grVwVerifyClient_ShowingEditor(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles grVwVerifyClient.ShowingEditor
        ' An unassigned String is Nothing, which equals "" in VB, so this rule only takes effect
        ' once UserMod_Sql holds text.
        If UserMod_Sql = "" Then Return
        If grVwVerifyClient.FocusedColumn.FieldName = "Transmitted" Then

            ' Rows whose ldoid is 0 cannot edit the Transmitted cell.
            If grVwVerifyClient.GetRowCellValue(grVwVerifyClient.FocusedRowHandle, "ldoid") = 0 Then
                e.Cancel = True
            Else
                e.Cancel = False
            End If

        End If
    End Sub

    ''' <summary>
    ''' Fills the signature group for the clicked client. clientdetId picks the caption, the visible
    ''' pictures and their layout.
    ''' </summary>
    Private Sub grVwVerifyClient_RowCellClick(sender As Object, e As DevExpress.XtraGrid.Views.Grid.RowCellClickEventArgs) Handles grVwVerifyClient.RowCellClick
        If grVwVerifyClient.FocusedRowHandle < 0 Then Exit Sub
        Dim mnBoid As String

        Dim mnid As Integer
        Dim mncln As Integer
        mnBoid = grVwVerifyClient.GetRowCellValue(grVwVerifyClient.FocusedRowHandle, "boid")
        mnid = grVwVerifyClient.GetRowCellValue(grVwVerifyClient.FocusedRowHandle, "id")
        mncln = grVwVerifyClient.GetRowCellValue(grVwVerifyClient.FocusedRowHandle, "clientdetId")
        If mncln = 1 Then
            grpCDSLAccountSignature.Text = "Ldc Account Signature"

            ' One picture fills the group width less 10; pairs sit at x 6 and x 185, each taking
            ' half that width.
            picldsignature.Width = grpCDSLAccountSignature.Width - 10
            picldsignature.Location = New Point(6, 29)

            picBonsdlSignature.Visible = False
            picBocdslSignature.Visible = False
            picldsignature.Visible = True


        ElseIf mncln = 2 Then
            grpCDSLAccountSignature.Text = "Bo Nsdl Account Signature"
            picBocdslSignature.Width = (grpCDSLAccountSignature.Width - 10)
            picBocdslSignature.Location = New Point(6, 29)
            picBonsdlSignature.Visible = False
            picldsignature.Visible = False
            picBocdslSignature.Visible = True

        ElseIf mncln = 3 Then
            grpCDSLAccountSignature.Text = "LD/BO (Cdsl A/c ) and LDC (Repository A/c ) Signature"
            picBocdslSignature.Location = New Point(6, 29)
            picldsignature.Location = New Point(185, 29)
            ' VB's / gives a Double that is rounded into Width. For example, a width of 365 gives
            ' 355/2 = 177.5, which rounds to 178.
            picBocdslSignature.Width = (grpCDSLAccountSignature.Width - 10) / 2
            picldsignature.Width = (grpCDSLAccountSignature.Width - 10) / 2
            picBonsdlSignature.Visible = False
            picBocdslSignature.Visible = True
            picldsignature.Visible = True


        ElseIf mncln = 5 Then
            grpCDSLAccountSignature.Text = "LD/BO (NSDL A/c ) and LDC (Repository A/c ) Signature"
            picBonsdlSignature.Location = New Point(6, 29)
            picldsignature.Location = New Point(185, 29)
            picBonsdlSignature.Width = (grpCDSLAccountSignature.Width - 10) / 2
            picldsignature.Width = (grpCDSLAccountSignature.Width - 10) / 2
            picBocdslSignature.Visible = False
            picBonsdlSignature.Visible = True
            picldsignature.Visible = True
        ElseIf mncln = 4 Then
            grpCDSLAccountSignature.Text = "BO NSDL SIGNATURE"
            picBonsdlSignature.Location = New Point(6, 29)

            picBonsdlSignature.Width = (grpCDSLAccountSignature.Width - 10)
            picldsignature.Visible = False
            picBonsdlSignature.Visible = True
            picBocdslSignature.Visible = False

        Else
            ' Any value outside 1 to 5, including 6 and 7, shows the CDSL and NSDL pictures side
            ' by side.
            grpCDSLAccountSignature.Text = "Bo Nsdl Account Signature"
            picBocdslSignature.Width = (grpCDSLAccountSignature.Width - 10) / 2
            picBonsdlSignature.Width = (grpCDSLAccountSignature.Width - 10) / 2
            picBocdslSignature.Location = New Point(6, 29)
            picBonsdlSignature.Location = New Point(185, 29)

            picBonsdlSignature.Visible = True
            picBocdslSignature.Visible = True
            picldsignature.Visible = False

        End If


        ' clientdetId also decides which document codes to load: 2 and 3 load 00034 and 00024, 4
        ' and 5 load 00034, 6 and 7 load 00034, 00024 and 00034 again, and 1 loads 00025. Any
        ' other value loads nothing.
        If mncln = 2 Or mncln = 3 Then
            Dim RefId As Integer = mnid
            Dim DocId = "00034"
            Dim Mysign As String = ""
            Call setimage(mnBoid, RefId, DocId, "", Mysign, 1, "DemoUser")
            ' RefId and Mysign are reset before each call so each load starts from the row id and
            ' an empty string.
            RefId = mnid
            DocId = "00024"
            Mysign = ""
            Call setimage(mnBoid, RefId, DocId, "", Mysign, 1, "DemoUser")
        ElseIf mncln = 4 Or mncln = 5 Then
            Dim RefId As Integer = mnid
            Dim DocId = "00034"
            Dim Mysign As String = ""
            Call setimage(mnBoid, RefId, DocId, "", Mysign, 1, "DemoUser")
        ElseIf mncln = 6 Or mncln = 7 Then
            Dim RefId As Integer = mnid
            Dim DocId = "00034"
            Dim Mysign As String = ""
            Call setimage(mnBoid, RefId, DocId, "", Mysign, 1, "DemoUser")
            RefId = mnid
            DocId = "00024"
            Mysign = ""
            Call setimage(mnBoid, RefId, DocId, "", Mysign, 1, "DemoUser")
            RefId = mnid
            DocId = "00034"
            Mysign = ""
            Call setimage(mnBoid, RefId, DocId, "", Mysign, 1, "DemoUser")

        ElseIf mncln = 1 Then
            Dim RefId As Integer = mnid
            Dim DocId = "00025"
            Dim Mysign As String = ""
            Call setimage(mnBoid, RefId, DocId, "", Mysign, 1, "DemoUser")
        End If
    End Sub
End Class
