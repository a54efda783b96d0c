' Event handlers for a client-detail user control that belongs to the client master form. Each
' state and prefix lookup fills itself from the database the first time its handle is created.
' Changing a state clears the matching city text box. F2 opens the common search dialog to fill
' the branch or correspondence city. Leaving the last-name box copies data to the client master
' form's other panels. Option Compare Text makes every = and <> on strings here case-insensitive,
' so a mode of "add" matches "Add".
Option Compare Text

Imports DevExpress.XtraBars
Imports System.Web
Imports CCMService.Common
Imports System.Windows.Forms

Partial Public Class UsrGenInfo
    Inherits DevExpress.XtraEditors.XtraUserControl

    ''' <summary>
    ''' Fills the prefix lookup only while its DataSource is Nothing, so a recreated handle does not
    ''' query again. Only the title column is shown, though the query also returns the prefix id and
    ''' a display width.
    ''' </summary>
    Private Sub leGenprefix_HandleCreated(sender As Object, e As EventArgs) Handles leGenprefix.HandleCreated
        Dim lcQry As String = String.Empty
        Dim lcErrStr As String = String.Empty
        Try
            With sender
                If .Properties.DataSource Is Nothing Then
                    lcQry = lcQry + "select dcprefixtitle descrip,"
                    lcQry = lcQry + "dcprefixid stprefixkey,"
                    lcQry = lcQry + "16 displaywidth "
                    lcQry = lcQry + "from dcprefixmst "
                    lcQry = lcQry + "order by "
                    lcQry = lcQry + "dcprefixid"
                    ' When SQL encryption is on, a random number is added after "--". That makes
                    ' it a SQL line comment, so the query text differs on each call while its
                    ' result stays the same. The text is then encrypted before it is sent.
                    If ENCRYPT_SQL = 1 Then
                        tmptime = Rnd()
                        lcQry = lcQry + "--" + tmptime
                        Logger.WriteLog(LogCategory.DEBUG, "uskrgeninfo after encrypt sql : " & lcQry)
                        lcQry = CommonCryptoEngine.EncryptSql(lcQry, "0")
                    End If
                    ' The DefaultView of the returned DataSet becomes the list source, and
                    ' lcErrStr receives any error text from the data tier.
                    .Properties.DataSource = dataaccesstier.GetDataSet(lcQry, gUserField, gPassField, gDbField(0), lcErrStr, ENCRYPT_SQL).DefaultView
                    .Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("descrip", 10, "Prefix Title"))
                    .Properties.DisplayMember = "descrip"
                    ' ValueMember is the title itself, so EditValue holds the prefix text, not
                    ' dcprefixid.
                    .Properties.ValueMember = "descrip"
                    ' Hiding the text editor means the user can only pick a value from the popup
                    ' and cannot type one.
                    .Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.HideTextEditor
                    .Properties.ShowPopupShadow = False
                    .Properties.SearchMode = DevExpress.XtraEditors.Controls.SearchMode.AutoComplete
                End If
            End With
        Catch ex As Exception
            Msgbox1(ex, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' In Add or Modify mode, clears the permanent city only when the previous state was non-null
    ''' and non-empty and the editor's EditValue is non-empty. Choosing a state for the first time
    ''' keeps any city already entered.
    ''' </summary>
    Private Sub leGenpermstate_EditValueChanging(sender As Object, e As DevExpress.XtraEditors.Controls.ChangingEventArgs) Handles leGenpermstate.EditValueChanging
        Try
            If gfrmClientMaster.gcMode = "Add" Or gfrmClientMaster.gcMode = "Modify" Then
                If Not IsDBNull(e.OldValue) Then
                    If e.OldValue <> "" Then
                        If leGenpermstate.EditValue <> "" Then
                            ctxtGenpermcity.Text = ""
                        End If
                    End If
                End If
            End If
        Catch ex As Exception
            Msgbox1(ex, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' Same one-time loading as the prefix lookup, over the state master ordered by GL code. The
    ''' shown and stored value is the state name, in a 40-wide column.
    ''' </summary>
    Private Sub leGenpermstate_HandleCreated(sender As Object, e As EventArgs) Handles leGenpermstate.HandleCreated
        Dim lcQry As String = String.Empty
        Dim lcErrStr As String = String.Empty
        Try
            With leGenpermstate
                If .Properties.DataSource Is Nothing Then
                    lcQry = lcQry + "select gestatename descrip,geglcode stateglcode,40 displaywidth from gensteglmst "
                    lcQry = lcQry + "order by geglcode"
                    If ENCRYPT_SQL = 1 Then
                        tmptime = Rnd()
                        lcQry = lcQry + "--" + tmptime
                        Logger.WriteLog(LogCategory.DEBUG, "uskrgeninfo after encrypt sql : " & lcQry)
                        lcQry = CommonCryptoEngine.EncryptSql(lcQry, "0")
                    End If
                    .Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("descrip", 40, "State Name"))
                    .Properties.DataSource = dataaccesstier.GetDataSet(lcQry, gUserField, gPassField, gDbField(0), lcErrStr, ENCRYPT_SQL).DefaultView
                    .Properties.DisplayMember = "descrip"
                    .Properties.ValueMember = "descrip"
                    .Properties.ShowPopupShadow = False
                    ' BestFit sizes the popup columns to the loaded data; the returned width is
                    ' not used further.
                    Dim lnWidth As Integer = .Properties.BestFit()
                    .Properties.SearchMode = DevExpress.XtraEditors.Controls.SearchMode.AutoComplete
                End If
            End With
        Catch ex As Exception
            Msgbox1(ex, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' AndAlso stops a DBNull old or new value from reaching the string comparison. The CDSL
    ''' permanent state and the correspondence city change only when switching from one non-empty
    ''' state to another.
    ''' </summary>
    Private Sub leGencorrestate_EditValueChanging(sender As Object, e As DevExpress.XtraEditors.Controls.ChangingEventArgs) Handles leGencorrestate.EditValueChanging
        Try
            If gfrmClientMaster.gcMode = "Add" Or gfrmClientMaster.gcMode = "Modify" Then
                If Not IsDBNull(e.OldValue) AndAlso e.OldValue <> "" Then
                    If Not IsDBNull(e.NewValue) AndAlso e.NewValue <> "" Then
                        ' The CDSL panel's permanent state takes the newly chosen state before the
                        ' city is cleared.
                        gfrmClientMaster.loUsrCDSLDetails.ctxtcdslpermanentstate.Text = e.NewValue.ToString
                        ctxtGencorrecity.Text = ""
                    End If
                End If
            End If
        Catch ex As Exception
            Msgbox1(ex, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' Loads the correspondence state list in the same way with a 25-wide column. After the If, it
    ''' always forwards to the KRA panel's handlers, even when the list was already loaded.
    ''' </summary>
    Private Sub leGencorrestate_HandleCreated(sender As Object, e As EventArgs) Handles leGencorrestate.HandleCreated
        Dim lcQry As String = String.Empty
        Dim lcErrStr As String = String.Empty
        Try
            With leGencorrestate
                If .Properties.DataSource Is Nothing Then
                    lcQry = lcQry + "select gestatename descrip,geglcode stateglcode,25 displaywidth from gensteglmst "
                    lcQry = lcQry + "order by geglcode"
                    If ENCRYPT_SQL = 1 Then
                        tmptime = Rnd()
                        lcQry = lcQry + "--" + tmptime
                        Logger.WriteLog(LogCategory.DEBUG, "uskrgeninfo after encrypt sql : " & lcQry)
                        lcQry = CommonCryptoEngine.EncryptSql(lcQry, "0")
                    End If
                    .Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("descrip", 25, "State Name"))
                    .Properties.DataSource = dataaccesstier.GetDataSet(lcQry, gUserField, gPassField, gDbField(0), lcErrStr, ENCRYPT_SQL).DefaultView
                    .Properties.DisplayMember = "descrip"
                    .Properties.ValueMember = "descrip"
                    .Properties.ShowPopupShadow = False
                    .Properties.BestFit()
                    .Properties.SearchMode = DevExpress.XtraEditors.Controls.SearchMode.AutoComplete
                End If
            End With
            ' The same sender and event args are passed unchanged to the KRA details panel, in
            ' order: its EditValueChanging handler first, then its HandleCreated handler.
            gfrmClientMaster.loUsrKRADetails.leGencorrestate_EditValueChanging(sender, e)
            gfrmClientMaster.loUsrKRADetails.leGencorrestate_HandleCreated(sender, e)

        Catch ex As Exception
            Msgbox1(ex, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' Does nothing when the client master has no mode. F2 runs the common search on the branch
    ''' field, and F1 opens a fixed topic in user.chm beside the executable.
    ''' </summary>
    Private Sub ctxtGenCommonBranch_KeyDown(sender As Object, e As KeyEventArgs) Handles ctxtGenCommonBranch.KeyDown
        Dim lofrmsrch As New frmCommonSearch
        Try
            If gfrmClientMaster.gcMode = "" Then
                Exit Sub
            Else
                If e.KeyCode = Keys.F2 Then
                    ' pcSrchFields is shared with frmCommonSearch and must be set before
                    ' ShowDialog. It is cleared right after, so a later search does not inherit
                    ' this field.
                    pcSrchFields = "ctcbbrn_msg"
                    Dim ldlg As DialogResult = lofrmsrch.ShowDialog(Me)
                    pcSrchFields = ""
                    If lofrmsrch.pcSearchRetString <> "" Then
                        ' The search returns one string joined by pcSeperator; its first piece is
                        ' the branch value.
                        Dim lcArr() = Split(lofrmsrch.pcSearchRetString, pcSeperator, -1, CompareMethod.Text)
                        Me.ctxtGenCommonBranch.Text = lcArr(0).ToString
                    End If
                ElseIf e.KeyCode = Keys.F1 Then
                    Help.ShowHelp(Me, Application.StartupPath + "\user.chm", HelpNavigator.TopicId, "12287")
                End If
            End If

        Catch ex As Exception
            Msgbox1(ex, Nothing)
        Finally
            ' Finally disposes the search form on every path, including the early Exit Sub inside
            ' Try.
            lofrmsrch.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' F2 searches cities filtered by the correspondence state name, upper-cased into
    ''' pcSrchFieldsWhereStr. No search runs when the state is "NAN" in any casing.
    ''' </summary>
    Private Sub ctxtGencorrecity_KeyDown(sender As Object, e As KeyEventArgs) Handles ctxtGencorrecity.KeyDown
        Dim lofrmsrch As New frmCommonSearch
        Try
            If gfrmClientMaster.gcMode = "" Then
                Exit Sub
            Else
                ' If EditValue is Nothing, ToString throws here and the error goes to Msgbox1.
                If UCase(Trim(leGencorrestate.EditValue.ToString)) <> "NAN" Then
                    If e.KeyCode = Keys.F2 Then
                        pcSrchFields = "geglcity"
                        pcSrchFieldsWhereStr = UCase(Me.leGencorrestate.Text)
                        Dim ldlg As DialogResult = lofrmsrch.ShowDialog(Me)
                        pcSrchFields = ""
                        If lofrmsrch.pcSearchRetString <> "" Then
                            Dim lcArr() = Split(lofrmsrch.pcSearchRetString, pcSeperator, -1, CompareMethod.Text)
                            Me.ctxtGencorrecity.Text = lcArr(0).ToString
                        End If
                    End If
                End If
            End If

        Catch ex As Exception
            Msgbox1(ex, Nothing)
        Finally
            lofrmsrch.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' On leaving the last-name box, the client master first runs SetLdDetails with "Users". For
    ''' Single, Join or Joint accounts (any casing, under Option Compare Text), the trimmed client
    ''' name then becomes the NSDL primary name.
    ''' </summary>
    Private Sub ctxtGenlastname_Validated(sender As Object, e As EventArgs) Handles ctxtGenlastname.Validated
        Try
            gfrmClientMaster.SetLdDetails("Users")
            If gfrmClientMaster.leAcType.Text.Trim = "Single" Or gfrmClientMaster.leAcType.Text.Trim = "Join" Or gfrmClientMaster.leAcType.Text.Trim = "Joint" Or gfrmClientMaster.leAcType.Text.Trim = "JOINT" Then
                gfrmClientMaster.loUsrNSDLDetails.ctxtnsdlprimaryname.Text = gfrmClientMaster.ctxtclientname.Text.Trim
            End If
        Catch ex As Exception
            Msgbox1(ex, Nothing)
        End Try
    End Sub

End Class
