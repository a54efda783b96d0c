' Loads and checks pledgee master records on this form: the navigator, the firm grid and the
' pledgee grid each pass a firm number, pledgee ID and pledgee code to cVaultFind to show one
' record. The shared field pcAppLayoutTemplate sets the mode. When it is "VAULT" or "PLEDGEE",
' grid clicks are ignored and the pledgee text boxes check each keystroke, while in other modes
' clicks load records. PgObj builds the SQL for pledgee validation and the F2 search, and PbObj
' and opObj build the SQL that fills the two lookup editors when their handles are created. Option
' Compare Text makes every string = and <> test here case-insensitive, so "vault" matches "VAULT".
Option Compare Text

Imports CCMService.Authentication.clsAuthentication
Imports CCMService.Authentication.clsAuthentication.Query

Imports TORVEDOR
Imports TORVEDOR.clsLdmasterdetails
Imports CCMService.Common
Imports System.ComponentModel
Imports DevExpress.XtraEditors

Partial Public Class frmLDPledgeeMaster
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Rows stepped through by the navigator; columns 0, 1 and 2 go to cVaultFind in that order,
    ''' the same order the pledgee grid click uses for firm number, pledgee ID and code.
    ''' </summary>
    Dim SFtable As DataTable
    ''' <summary>
    ''' Set False before a navigator load and True before a firm-grid load, so it records which path
    ''' last called cVaultFind.
    ''' </summary>
    Dim bavalFlag As Boolean ' TO VALIDATE GRID VALUES
    ''' <summary>
    ''' An empty value also turns off the F2 pledgee search in ctxtPledgeeID_KeyDown.
    ''' </summary>
    Dim pcAppLayoutTemplate As String
    ''' <summary>
    ''' PgObj builds the pledgee queries, and PbObj and opObj build the product lookup queries; each
    ''' is used only through its query builder methods here.
    ''' </summary>
    Dim opObj As clsLdmasterdetails
    Dim PbObj As clsLdmasterdetails
    Dim PgObj As clsLdmasterdetails

    ''' <summary>
    ''' Works out the target row from the button pressed and loads it only if the index lies inside
    ''' SFtable. For example, at Position 4 with 5 rows, Next gives 5, which fails the range test,
    ''' so nothing reloads. Last on an empty table gives -1 and is also rejected.
    ''' </summary>
    Private Sub dnFillDisplay_ButtonClick(sender As Object, e As DevExpress.XtraEditors.NavigatorButtonClickEventArgs) Handles dnFillDisplay.ButtonClick
        Try
            Dim pnPosition As Integer = dnFillDisplay.Position

            ' Matches on the enum name; any other button type keeps the current position and
            ' reloads that row.
            Select Case e.Button.ButtonType.ToString
                Case "First"
                    pnPosition = 0
                Case "Last"
                    pnPosition = SFtable.Rows.Count - 1
                Case "Next"
                    pnPosition = pnPosition + 1
                Case "Prev"
                    pnPosition = pnPosition - 1
            End Select

            bavalFlag = False

            If pnPosition >= 0 And pnPosition <= SFtable.Rows.Count - 1 Then
                cVaultFind(SFtable.Rows(pnPosition)(0).ToString, SFtable.Rows(pnPosition)(1).ToString, SFtable.Rows(pnPosition)(2).ToString)
            End If

        Catch ex As Exception
            MessageHandler(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' Keeps the pledgee grid's focused row in step with the navigator; -1 (no current record) is
    ''' skipped.
    ''' </summary>
    Private Sub dnFillDisplay_PositionChanged(sender As Object, e As EventArgs) Handles dnFillDisplay.PositionChanged

        Try

            If dnFillDisplay.Position >= 0 Then

                grvwPledgeeDetails.FocusedRowHandle = dnFillDisplay.Position

            End If

        Catch ex As Exception
            MessageHandler(ex, Me)
        End Try
    End Sub
    Private Sub ccboFirmnumber_KeyDown(sender As Object, e As KeyEventArgs) Handles ccboFirmnumber.KeyDown
        ' Space opens the firm combo's drop-down without the mouse.
        If e.KeyCode = Keys.Space Then
            Me.ccboFirmnumber.ShowPopup()
        End If
    End Sub


    Private Sub grvwFirmDetail_RowCellClick(sender As Object, e As DevExpress.XtraGrid.Views.Grid.RowCellClickEventArgs) Handles grvwFirmDetail.RowCellClick
        Try

            If pcAppLayoutTemplate = "VAULT" Or pcAppLayoutTemplate = "PLEDGEE" Then
                Exit Sub
            End If

            bavalFlag = True
            ' Only the firm number comes from the clicked row; the pledgee ID and code already in
            ' the text boxes are reused, so switching firm keeps the shown pledgee.
            cVaultFind(grvwFirmDetail.GetRowCellValue(grvwFirmDetail.FocusedRowHandle, cgFirmNumber), ctxtPledgeeID.Text, ctxtPledgeeCode.Text)
            Exit Sub


        Catch ex As Exception
            MessageHandler(ex, Me)
        End Try
    End Sub

    Private Sub grvwPledgeeDetails_RowCellClick(sender As Object, e As DevExpress.XtraGrid.Views.Grid.RowCellClickEventArgs) Handles grvwPledgeeDetails.RowCellClick
        Try

            If pcAppLayoutTemplate = "VAULT" Or pcAppLayoutTemplate = "PLEDGEE" Then
                Exit Sub
            End If

            Dim pnFocusedRow As Integer = grvwPledgeeDetails.FocusedRowHandle
            ' Negative handles (non-data rows) and rows with a blank pledgee code do not load
            ' anything.
            If pnFocusedRow < 0 Then Exit Sub
            If grvwPledgeeDetails.GetRowCellValue(pnFocusedRow, cgPledgeeCode).ToString.Trim = "" Then Exit Sub

            cVaultFind(grvwPledgeeDetails.GetRowCellValue(pnFocusedRow, cgPlFirmNumber), grvwPledgeeDetails.GetRowCellValue(pnFocusedRow, cgPlPledgeeId), grvwPledgeeDetails.GetRowCellValue(pnFocusedRow, cgPledgeeCode))
            ' Moves the navigator to the clicked row so later Next/Prev steps start from it.
            dnFillDisplay.Position = pnFocusedRow
        Catch ex As Exception
            MessageHandler(ex, Me)
        End Try
    End Sub

    Private Sub ctxtPledgeeCode_Validating(sender As Object, e As CancelEventArgs) Handles ctxtPledgeeCode.Validating
        Try
            Dim pcsql As String = ""
            Dim result As String = ""
            Dim cvalidate As New clsValidate


            ' A blank code skips the query and leaves result empty, so an empty box always passes
            ' validation.
            If ctxtPledgeeCode.Text <> "" Then
                pcsql = ""
                ' Query mode 4 filters on pledgee ID, code and firm; single quotes are stripped
                ' from the firm text before it goes into the SQL.
                pcsql = PgObj.getLDPledgeeMaster(PLAPPLTYPEFILTER, 4, ctxtPledgeeID.Text.Trim, ctxtPledgeeCode.Text.Trim, ccboFirmnumber.Text.Replace("'", ""), ConnectionMode)
                result = cvalidate.GetRecord(pcsql, ConnectionMode)
            Else
                result = ""
            End If
            If result <> "" Then
                Dim res As DialogResult = XtraMessageBox.Show("Entered Data Is Not Available In Database, Select Alternate Option.", Me.Text)
                ' Cancelling keeps focus in the code box until the value passes this check.
                e.Cancel = True
                Dim setfocus = ctxtPledgeeCode.Focus()
                Exit Sub
            End If

        Catch ex As Exception
            MessageHandler(ex, Me)
        End Try
    End Sub
    ''' <summary>
    ''' Shared by the three pledgee text boxes and active only in VAULT or PLEDGEE mode. The rule
    ''' comes from the sender's Tag, so a box without a Tag throws here and reaches MessageHandler.
    ''' </summary>
    Private Sub ctxtPledgeeName_KeyPress(sender As Object, e As KeyPressEventArgs) Handles ctxtPledgeeName.KeyPress, ctxtPledgeeCode.KeyPress, ctxtPledgeeID.KeyPress
        Try
            If pcAppLayoutTemplate <> "VAULT" And pcAppLayoutTemplate <> "PLEDGEE" Then
                Exit Sub
            End If
            Dim cValidate As New clsValidate.CustomValidationRule
            Dim bResult As Boolean

            bResult = cValidate.Validate(sender, e.KeyChar, sender.Tag.ToString)
            If bResult = False Then
                ' Setting the key to Chr(0) drops the rejected character.
                e.KeyChar = Chr(0)
            End If

        Catch ex As Exception
            MessageHandler(ex, Me)
        End Try
    End Sub
    ''' <summary>
    ''' Checks the whole new value, including pasted text, against the same Tag rule, and puts back
    ''' the old value if it fails.
    ''' </summary>
    Private Sub ctxtPledgeeCode_EditValueChanging(sender As Object, e As DevExpress.XtraEditors.Controls.ChangingEventArgs) Handles ctxtPledgeeCode.EditValueChanging

        Try
            If pcAppLayoutTemplate <> "VAULT" And pcAppLayoutTemplate <> "PLEDGEE" Then
                Exit Sub
            End If

            Dim cValidate As New clsValidate.CustomValidationRule
            Dim bResult As Boolean
            bResult = cValidate.Validate(sender, e.NewValue, sender.Tag.ToString)
            If bResult = False Then
                e.NewValue = e.OldValue
            End If

        Catch ex As Exception
            MessageHandler(ex, Me)
        End Try
    End Sub
    Private Sub ctxtPledgeeID_KeyDown(sender As Object, e As KeyEventArgs) Handles ctxtPledgeeID.KeyDown
        Dim frmCmnSrch = New frmCommonSearch
        Dim pcSql As String = ""
        Try
            If pcAppLayoutTemplate = "" Then
                Exit Sub
            End If

            If e.KeyCode = Keys.F2 Then

                gcSearchFormCap = ""
                pcSql = ""

                ' Mode 3 with empty filters asks for the full pledgee list used by the search
                ' dialog.
                pcSql = PgObj.getLDPledgeeMaster(PLAPPLTYPEFILTER, 3, "", "", "", ConnectionMode)

                If ConnectionMode = CONST_SQLSERVER Then

                    ' For SQL Server the query text is decrypted, and only the part before the
                    ' first comma is passed to the search form.
                    pcSql = CommonCryptoEngine.DecryptSql(pcSql, "<SQL_DECRYPTION_KEY>")

                    Dim pcArr As String() = Split(pcSql, ",")
                    pcSql = pcArr(0)

                End If


                With frmCmnSrch
                    .pcSearchFormCap = "Account Details"
                    .StartPosition = FormStartPosition.CenterParent
                    .SearchSQL = pcSql
                    .SearchFiledsList = "PledgeeID,PledgeeCode "
                    .OrderBy = "PledgeeID,PledgeeCode"
                End With


                Dim pcResult As DialogResult = frmCmnSrch.ShowDialog(Me)

                If frmCmnSrch.pcSearchRetString <> "" Then
                    ' The dialog returns pipe-separated fields; the second one (index 1) is
                    ' written into the pledgee ID box.
                    Dim pcRecArray As String() = Split(frmCmnSrch.pcSearchRetString, "|")
                    ctxtPledgeeID.Text = pcRecArray(1).ToString
                End If
            End If

        Catch ex As Exception
            MessageHandler(ex, Me)
        Finally
            ' Disposed in Finally so the search form is released even when the search throws.
            frmCmnSrch.Dispose()
        End Try
    End Sub
    Private Sub lecccmcode_HandleCreated(sender As Object, e As EventArgs) Handles lecccmcode.HandleCreated

        Dim CADASF As String = ""
        Dim pcsql As String = ""
        Dim dtLook As DataTable

        Try
            ' Mode 2 filters on the editor's current EditValue. The data is fetched on every
            ' handle creation, but it is bound only the first time, while DataSource is still
            ' Nothing.
            pcsql = PbObj.getldProductDetails(PLAPPLTYPEFILTER, 2, lecccmcode.EditValue, ConnectionMode)
            dtLook = cbFillData(pcsql, ConnectionMode)

            If lecccmcode.Properties.DataSource Is Nothing Then
                lecccmcode.Properties.DataSource = dtLook

                lecccmcode.Properties.SearchMode = DevExpress.XtraEditors.Controls.SearchMode.AutoComplete
                lecccmcode.Properties.ShowDropDown = DevExpress.XtraEditors.Controls.ShowDropDown.Never
                lecccmcode.Properties.ShowPopupShadow = False

                lecccmcode.Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("Pledgee Name", 10, "Product Code"))
                ' The "Pledgee Name" field is both shown and stored, so EditValue holds the name.
                lecccmcode.Properties.DisplayMember = "Pledgee Name"
                lecccmcode.Properties.ValueMember = "Pledgee Name"
            End If

        Catch ex As Exception
            ' Load errors are shown directly in a message box instead of going to MessageHandler.
            Dim res As DialogResult = XtraMessageBox.Show(ex.Message, "File System Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub


    Private Sub leproductcode_HandleCreated(sender As Object, e As EventArgs) Handles leproductcode.HandleCreated

        Dim CADASF As String = ""
        Dim pcsql As String = ""

        Try
            pcsql = opObj.getldProductDetails(PLAPPLTYPEFILTER, 3, "", ConnectionMode)
            With leproductcode.Properties
                ' The table's DefaultView is bound; the editor shows the product name and stores
                ' the product code as its value.
                .DataSource = clsGlobRoutines.FillDataTable(pcsql, gcServerName, gcDatabaseName, gcConnStrings(0), CADASF, ConnectionMode).DefaultView
                .SearchMode = DevExpress.XtraEditors.Controls.SearchMode.AutoComplete
                .ShowDropDown = DevExpress.XtraEditors.Controls.ShowDropDown.Never
                .ShowPopupShadow = False
                .Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("Product Name", 20, "Product Name"))
                .Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("Product Code", 10, "Product Code"))
                .DisplayMember = "Product Name"
                .ValueMember = "Product Code"
            End With

        Catch ex As Exception
            Dim res As DialogResult = XtraMessageBox.Show(ex.Message, "File System Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

End Class
