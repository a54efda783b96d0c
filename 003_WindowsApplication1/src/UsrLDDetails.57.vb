' Fills five DevExpress lookup editors on this user control with name lists fetched through
' CCMPublic.DataService.GetData. Each handler runs when its editor's window handle is created. It
' builds a WHERE-style condition from fixed filters, plus an acttype code where one applies.
' Depending on CCMPublic.Config.RunVer it may tag and encrypt that condition, then it binds the
' default view of the returned table. The handlers share no state except CCMPublic.Config, whose
' TestKey each RunVer 1 call overwrites. Every lookup both shows and stores a name column, so the
' selected value is that text.
Partial Public Class UsrLDDetails
    Inherits DevExpress.XtraEditors.XtraUserControl

    ''' <summary>
    ''' Loads gender names with acttype THGENDER and a null TYPpARENTvALUE, a filter that no other
    ''' lookup here uses.
    ''' </summary>
    Private Sub leldthgender_HandleCreated(sender As Object, e As EventArgs) Handles leldthgender.HandleCreated
        Dim strCondition As String = String.Empty
        Dim strLastUpdate As String = String.Empty
        ' Clearing first makes the Is Nothing test below always pass, so each handle creation
        ' refetches the list instead of keeping an earlier one.
        leldthgender.Properties.DataSource = Nothing
        Try
            With leldthgender
                If .Properties.DataSource Is Nothing Then
                    ' The leading 1 = 1 lets every later filter start with and.
                    strCondition &= " 1 = 1  and  TYPfORMBUILDER = '' "
                    strCondition &= " and TYPvALUE = '' "
                    strCondition &= " and TYPpARENTvALUE is null "
                    strCondition &= " and acttype = 'THGENDER'  "

                    ' With RunVer 1 the condition gets a random trailing term, is logged in plain
                    ' text at DEBUG level, then is encrypted; any other RunVer sends it
                    ' unencrypted and untagged.
                    If CCMPublic.Config.RunVer = 1 Then
                        CCMPublic.Config.TestKey = Rnd()
                        ' Rnd yields a Single from 0 up to but not including 1, say 0.7055475, so
                        ' the text gains a new line reading and 0.7055475; the same value stays in
                        ' Config.TestKey until another handler overwrites it.
                        strCondition &= vbNewLine & " and " & CCMPublic.Config.TestKey
                        CCMService.Common.Logger.WriteLog(CCMService.Common.LogCategory.DEBUG, "Condition: " & strCondition)
                        ' After this only the logged copy shows readable text; gender uses a
                        ' different key from the other four lookups.
                        strCondition = CCMService.Common.CommonCryptoEngine.EncryptSql(strCondition, "<SQL_KEY_2>")
                    End If

                    ' strLastUpdate goes in empty and ConnectionNames(0) picks the first
                    ' configured connection; an exception here skips all of the column and display
                    ' setup below.
                    .Properties.DataSource = CCMPublic.DataService.GetData(strCondition, CCMPublic.Config.ServiceUrl, CCMPublic.Config.LoginUser, CCMPublic.Config.ConnectionNames(0), strLastUpdate, CCMPublic.Config.RunVer).DefaultView
                    ' Adding only when no columns exist keeps repeated handle creations from
                    ' stacking duplicate Name columns, since this handler reloads every time.
                    If .Properties.Columns.Count = 0 Then
                        .Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("typname", 10, "Name"))
                    End If
                    ' Display and value use the same field, so EditValue holds the shown name text
                    ' rather than an id.
                    .Properties.DisplayMember = "typname"
                    .Properties.ValueMember = "typname"
                    .Properties.ShowPopupShadow = False
                    .Properties.SearchMode = DevExpress.XtraEditors.Controls.SearchMode.AutoComplete


                End If
            End With
        Catch ex As Exception
            ' Errors are reported through SendErrorToText and swallowed, so a failed load leaves
            ' the editor unbound instead of stopping the control.
            CCMPublic.Config.SendErrorToText(ex, Nothing)
        End Try


    End Sub


    ''' <summary>
    ''' Same pattern as gender for acttype THMARITALSTATUS, but without clearing first: once a
    ''' DataSource is set, later handle creations keep it, and a failed fetch leaves it Nothing so
    ''' the next creation tries again.
    ''' </summary>
    Private Sub leldthmaritalstatus_HandleCreated(sender As Object, e As EventArgs) Handles leldthmaritalstatus.HandleCreated
        Dim strCondition As String = String.Empty
        Dim strLastUpdate As String = String.Empty
        Try
            With leldthmaritalstatus
                If .Properties.DataSource Is Nothing Then
                    strCondition &= " 1 = 1  and  TYPfORMBUILDER = '' "
                    strCondition &= " and TYPvALUE = '' "
                    strCondition &= " and acttype = 'THMARITALSTATUS'  "

                    If CCMPublic.Config.RunVer = 1 Then
                        CCMPublic.Config.TestKey = Rnd()
                        strCondition &= vbNewLine & " and " & CCMPublic.Config.TestKey
                        CCMService.Common.Logger.WriteLog(CCMService.Common.LogCategory.DEBUG, "Condition: " & strCondition)
                        strCondition = CCMService.Common.CommonCryptoEngine.EncryptSql(strCondition, "<SQL_KEY_1>")
                    End If

                    .Properties.DataSource = CCMPublic.DataService.GetData(strCondition, CCMPublic.Config.ServiceUrl, CCMPublic.Config.LoginUser, CCMPublic.Config.ConnectionNames(0), strLastUpdate, CCMPublic.Config.RunVer).DefaultView

                    If .Properties.Columns.Count = 0 Then
                        .Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("typname", 11, "Name"))
                    End If
                    .Properties.ValueMember = "typname"
                    .Properties.DisplayMember = "typname"
                    .Properties.ShowPopupShadow = False
                    .Properties.SearchMode = DevExpress.XtraEditors.Controls.SearchMode.AutoComplete

                    Dim intBestWidth As Integer = .Properties.BestFit
                End If
            End With
        Catch ex As Exception
            CCMPublic.Config.SendErrorToText(ex, Nothing)
        End Try


    End Sub

    ''' <summary>
    ''' Marital status list for acttype TARMARITALSTATUS; apart from that code and the editor, it
    ''' matches the THMARITALSTATUS handler, including the column width of 11.
    ''' </summary>
    Private Sub leldshmaritalstatus_HandleCreated(sender As Object, e As EventArgs) Handles leldshmaritalstatus.HandleCreated
        Dim strCondition As String = String.Empty
        Dim strLastUpdate As String = String.Empty
        Try
            With leldshmaritalstatus
                If .Properties.DataSource Is Nothing Then
                    strCondition &= " 1 = 1  and  TYPfORMBUILDER = '' "
                    strCondition &= " and TYPvALUE = '' "
                    strCondition &= " and acttype = 'TARMARITALSTATUS'  "

                    If CCMPublic.Config.RunVer = 1 Then
                        CCMPublic.Config.TestKey = Rnd()
                        strCondition &= vbNewLine & " and " & CCMPublic.Config.TestKey
                        CCMService.Common.Logger.WriteLog(CCMService.Common.LogCategory.DEBUG, "Condition: " & strCondition)
                        strCondition = CCMService.Common.CommonCryptoEngine.EncryptSql(strCondition, "<SQL_KEY_1>")
                    End If

                    .Properties.DataSource = CCMPublic.DataService.GetData(strCondition, CCMPublic.Config.ServiceUrl, CCMPublic.Config.LoginUser, CCMPublic.Config.ConnectionNames(0), strLastUpdate, CCMPublic.Config.RunVer).DefaultView

                    If .Properties.Columns.Count = 0 Then
                        .Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("typname", 11, "Name"))
                    End If
                    .Properties.ValueMember = "typname"
                    .Properties.DisplayMember = "typname"
                    .Properties.ShowPopupShadow = False
                    .Properties.SearchMode = DevExpress.XtraEditors.Controls.SearchMode.AutoComplete

                    Dim intBestWidth As Integer = .Properties.BestFit
                End If
            End With
        Catch ex As Exception
            CCMPublic.Config.SendErrorToText(ex, Nothing)
        End Try
    End Sub
    ''' <summary>
    ''' State of origin has no acttype filter; instead it keeps only rows with a non-empty TypcName
    ''' and binds that column.
    ''' </summary>
    Private Sub leldstateoforigin_HandleCreated(sender As Object, e As EventArgs) Handles leldstateoforigin.HandleCreated
        Dim strCondition As String = String.Empty
        Dim strLastUpdate As String = String.Empty
        Try

            With leldstateoforigin

                ' As with gender, clearing here means the list is refetched on every handle
                ' creation.
                .Properties.DataSource = Nothing
                If .Properties.DataSource Is Nothing Then
                    strCondition &= " 1 = 1  and  TYPfORMBUILDER = '' "
                    strCondition &= " and TYPvALUE = ''  and TypcName <> '' "
                    If CCMPublic.Config.RunVer = 1 Then
                        CCMPublic.Config.TestKey = Rnd()
                        strCondition &= vbNewLine & " and " & CCMPublic.Config.TestKey
                        CCMService.Common.Logger.WriteLog(CCMService.Common.LogCategory.DEBUG, "Condition: " & strCondition)
                        strCondition = CCMService.Common.CommonCryptoEngine.EncryptSql(strCondition, "<SQL_KEY_1>")
                    End If

                    .Properties.DataSource = CCMPublic.DataService.GetData(strCondition, CCMPublic.Config.ServiceUrl, CCMPublic.Config.LoginUser, CCMPublic.Config.ConnectionNames(0), strLastUpdate, CCMPublic.Config.RunVer).DefaultView

                    .Properties.SearchMode = DevExpress.XtraEditors.Controls.SearchMode.AutoComplete
                    ' ShowDropDown is set to Never only in this handler, so this editor's popup
                    ' behaviour differs from the other four.
                    .Properties.ShowDropDown = DevExpress.XtraEditors.Controls.ShowDropDown.Never
                    .Properties.ShowPopupShadow = False

                    If (.Properties.Columns.Count) = 0 Then
                        .Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("Typcname", 20, "Name"))
                    End If
                    .Properties.DisplayMember = "Typcname"
                    .Properties.ValueMember = "Typcname"
                End If

            End With
        Catch ex As Exception
            CCMPublic.Config.SendErrorToText(ex, Nothing)
        End Try
    End Sub
    ''' <summary>
    ''' Occupation also has no acttype filter, and its ORDER BY TYPCNAME ASC travels inside the
    ''' condition text so rows come back sorted by name.
    ''' </summary>
    Private Sub leldoccupation_HandleCreated(sender As Object, e As EventArgs) Handles leldoccupation.HandleCreated
        Dim strCondition As String = String.Empty
        Dim strLastUpdate As String = String.Empty
        Try

            With leldoccupation
                If .Properties.DataSource Is Nothing Then
                    strCondition &= " 1 = 1  and  TYPfORMBUILDER = '' "
                    strCondition &= " and TYPvALUE = ''  ORDER BY TYPCNAME ASC "

                    If CCMPublic.Config.RunVer = 1 Then
                        CCMPublic.Config.TestKey = Rnd()
                        strCondition &= vbNewLine & " and " & CCMPublic.Config.TestKey
                        CCMService.Common.Logger.WriteLog(CCMService.Common.LogCategory.DEBUG, "Condition: " & strCondition)
                        strCondition = CCMService.Common.CommonCryptoEngine.EncryptSql(strCondition, "<SQL_KEY_1>")
                    End If

                    .Properties.DataSource = CCMPublic.DataService.GetData(strCondition, CCMPublic.Config.ServiceUrl, CCMPublic.Config.LoginUser, CCMPublic.Config.ConnectionNames(0), strLastUpdate, CCMPublic.Config.RunVer).DefaultView

                    ' Unlike the other handlers, this column is added without a count check, so
                    ' only the DataSource guard above decides whether it is added again; its
                    ' caption is AREA.
                    .Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("Typcname", 10, "AREA"))
                    .Properties.DisplayMember = "Typcname"
                    .Properties.ValueMember = "Typcname"
                    .Properties.ShowPopupShadow = False
                    .Properties.SearchMode = DevExpress.XtraEditors.Controls.SearchMode.AutoComplete

                End If
            End With
        Catch ex As Exception
            ' As elsewhere, a failed fetch is only reported, and the occupation lookup stays
            ' unbound until a later handle creation succeeds.
            CCMPublic.Config.SendErrorToText(ex, Nothing)
        End Try

    End Sub


End Class
