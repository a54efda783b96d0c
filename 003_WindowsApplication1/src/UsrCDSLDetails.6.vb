' Fills five DevExpress lookup editors on the CDSL details control with description and code pairs
' when each editor's window handle is created. Each handler builds a SELECT over a master table
' (ml_dcm_mast filtered by a field name, ml_count_mast or ML_INDIAN_STAT). When the shared mode is
' 1, the handler appends a random keyword, logs the query and encrypts it before calling
' LoadCollection with the shared key, login type and first entry of serverlist. The DefaultView of
' the result becomes the data source, and columns, display member and value member are set so the
' description is shown while the code is stored. Any exception goes to HandleException.
Imports CCMService.Common
Imports DevExpress.XtraEditors.Controls
Partial Public Class UsrCDSLDetails
    Inherits DevExpress.XtraEditors.XtraUserControl

    ''' <summary>
    ''' Loads geo codes: the popup shows the description column geo, while EditValue holds the
    ''' hidden geocode value.
    ''' </summary>
    Private Sub lecdslgeocode_HandleCreated(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lecdslgeocode.HandleCreated
        Dim stQuery As String = ""
        Dim stt As String = ""
        Try


            With Me.lecdslgeocode
                ' HandleCreated fires again whenever the control's handle is recreated, so this
                ' Nothing check keeps the query from running again and the columns from being
                ' added twice.
                If .Properties.DataSource Is Nothing Then
                    stQuery = stQuery + "select  "
                    stQuery += "dcm_value_desc [geo], "
                    stQuery += "dcm_value [geocode] "
                    stQuery += "from ml_dcm_mast "
                    stQuery += "where Dcm_field='GEO_CODE' "

                    ' In mode 1 the plain query gets a value from Rnd appended and is logged
                    ' before EncryptSql turns it into the text that LoadCollection receives; in
                    ' any other mode the plain text is sent.
                    If mode = 1 Then
                        KeyWord = Rnd()
                        stQuery = stQuery & "   and '" & KeyWord
                        Logger.WriteLog(LogCategory.Information, "LE - Simple Form Logic :" & stQuery)
                        stQuery = CommonCryptoEngine.EncryptSql(stQuery, "<encryption-key-1>")
                    End If

                    ' The data source is set before the columns, so if a later step throws, the
                    ' DataSource check skips this whole setup on the next HandleCreated and the
                    ' column setup is not retried.
                    .Properties.DataSource = LoadCollection(stQuery, keyusedforencrypt, logintype, serverlist(0), stt, mode).DefaultView

                    Dim intcol As Integer = 0

                    intcol = .Properties.Columns.Add(New LookUpColumnInfo("geo", 10, "Geo Code Desc"))
                    intcol = .Properties.Columns.Add(New LookUpColumnInfo("geocode", 10, "Geo Code"))
                    ' The code column is hidden so the popup lists only descriptions; ValueMember
                    ' below still reads geocode from the data source.
                    .Properties.Columns("geocode").Visible = False
                    .Properties.DisplayMember = "geo"
                    .Properties.ValueMember = "geocode"
                    'CDSL Related Changes
                    .Properties.ShowPopupShadow = False

                    ' AutoComplete completes typed text to the first matching description in the
                    ' list.
                    .Properties.SearchMode = SearchMode.AutoComplete
                End If

            End With

        Catch ex As Exception
            HandleException(ex, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' Loads language names keyed by their LANG code, with the same one-time guard and mode 1
    ''' handling as the geo lookup.
    ''' </summary>
    Private Sub lecdsllanguage_HandleCreated(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lecdsllanguage.HandleCreated
        Dim stQuery As String = ""
        Dim stt As String = ""
        Try


            With Me.lecdsllanguage
                If .Properties.DataSource Is Nothing Then
                    ' distinct collapses repeated description and code pairs among the LANG rows.
                    stQuery = stQuery + "select  distinct dcm_value_desc  [language], "
                    stQuery += "dcm_value [lng_Code] "
                    stQuery += "from ml_dcm_mast where dcm_field = 'LANG'"

                    If mode = 1 Then
                        KeyWord = Rnd()
                        stQuery = stQuery & "  and '" & KeyWord
                        Logger.WriteLog(LogCategory.Information, "LE - Simple Form Logic :" & stQuery)
                        stQuery = CommonCryptoEngine.EncryptSql(stQuery, "<encryption-key-2>")
                    End If

                    .Properties.DataSource = LoadCollection(stQuery, keyusedforencrypt, logintype, serverlist(0), stt, mode).DefaultView

                    Dim intcol As Integer = 0
                    intcol = .Properties.Columns.Add(New LookUpColumnInfo("language", 10, "Language"))
                    .Properties.Columns.Add(New LookUpColumnInfo("lng_Code", 10, "Language Code"))
                    .Properties.Columns("lng_Code").Visible = False
                    .Properties.DisplayMember = "language"
                    .Properties.ValueMember = "lng_Code"
                    'CDSL Related Changes
                    .Properties.ShowPopupShadow = False

                    .Properties.SearchMode = SearchMode.AutoComplete
                End If

            End With

        Catch ex As Exception
            HandleException(ex, Nothing)
        End Try
    End Sub

    Private Sub lecdslmandatoryphone_HandleCreated(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lecdslmandatoryphone.HandleCreated
        Dim stQuery As String = ""
        Dim stt As String = ""
        Try


            ' With sender binds late on an Object, so the Properties calls resolve at run time and
            ' compile only with Option Strict Off; sender here is lecdslmandatoryphone.
            With sender
                If .Properties.DataSource Is Nothing Then
                    stQuery += "select distinct "
                    ' The description is aliased insttype while dcm_value keeps its own name, and
                    ' both lookup columns below share the caption Mandatory Phone.
                    stQuery += "dcm_value_desc insttype, dcm_value "
                    stQuery += "from ml_dcm_mast "
                    stQuery += "where DCM_FIELD='PHN_MOB_MAND' "

                    If mode = 1 Then
                        KeyWord = Rnd()
                        stQuery = stQuery & "  and '" & KeyWord
                        Logger.WriteLog(LogCategory.Information, "LE - Simple Form Logic :" & stQuery)
                        stQuery = CommonCryptoEngine.EncryptSql(stQuery, "<encryption-key-2>")
                    End If

                    .Properties.DataSource = LoadCollection(stQuery, keyusedforencrypt, logintype, serverlist(0), stt, mode).DefaultView
                    .Properties.Columns.Add(New LookUpColumnInfo("insttype", 10, "Mandatory Phone"))
                    .Properties.Columns.Add(New LookUpColumnInfo("dcm_value", 10, "Mandatory Phone"))
                    .Properties.DisplayMember = "insttype"
                    .Properties.ValueMember = "dcm_value"
                    ' The value column is hidden only after the display and value members are set,
                    ' which leaves the popup showing the insttype text alone.
                    .Properties.Columns("dcm_value").Visible = False
                    .Properties.ShowPopupShadow = False
                    .Properties.SearchMode = SearchMode.AutoComplete
                End If
            End With

        Catch ex As Exception
            HandleException(ex, Nothing)
        End Try
    End Sub

    Private Sub lecdslnationality_HandleCreated(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lecdslnationality.HandleCreated
        Dim stQuery As String = ""
        Dim stt As String = ""
        Try


            ' Unlike the other handlers there is no DataSource check here, so the country query
            ' runs on every HandleCreated and replaces the data source each time.
            With Me.lecdslnationality

                stQuery = stQuery + "select  "
                stQuery += "count_desc [Nationality], "
                stQuery += "count_3_code [natcode] "
                stQuery += "from ml_count_mast "

                ' The country query has no WHERE clause, so in mode 1 the keyword follows where
                ' instead of and.
                If mode = 1 Then
                    KeyWord = Rnd()
                    stQuery = stQuery & "   where '" & KeyWord
                    Logger.WriteLog(LogCategory.Information, "LE - Simple Form Logic :" & stQuery)
                    stQuery = CommonCryptoEngine.EncryptSql(stQuery, "<encryption-key-2>")
                End If
                .Properties.DataSource = LoadCollection(stQuery, keyusedforencrypt, logintype, serverlist(0), stt, mode).DefaultView
                ' Columns are added only when none exist, so a repeated handle creation refreshes
                ' the data without duplicating the Nationality and natcode columns.
                If .Properties.Columns.Count = 0 Then
                    Dim intcol As Integer = 0

                    .Properties.Columns.Add(New LookUpColumnInfo("Nationality", 10, "Nationality"))
                    intcol = .Properties.Columns.Add(New LookUpColumnInfo("natcode", 10, "countryCode"))
                End If
                .Properties.Columns("natcode").Visible = False
                .Properties.DisplayMember = "Nationality"
                .Properties.ValueMember = "natcode"
                'CDSL Related Changes
                .Properties.ShowPopupShadow = False

                .Properties.SearchMode = SearchMode.AutoComplete
            End With

        Catch ex As Exception
            HandleException(ex, Nothing)
        End Try
    End Sub

    Private Sub lecdslnriindianstate_HandleCreated(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lecdslnriindianstate.HandleCreated
        Dim stQuery As String = ""
        Dim stt As String = ""
        Try

            ' Loads Indian state names once, guarded by the same DataSource check as the other
            ' lookups.
            With Me.lecdslnriindianstate
                If .Properties.DataSource Is Nothing Then
                    stQuery = stQuery + "select  "
                    stQuery += "Indian_state [indianstate] "
                    stQuery += "from "
                    stQuery += "ML_INDIAN_STAT "

                    If mode = 1 Then
                        KeyWord = Rnd()
                        stQuery = stQuery & "   where '" & KeyWord
                        Logger.WriteLog(LogCategory.Information, "LE - Simple Form Logic :" & stQuery)
                        stQuery = CommonCryptoEngine.EncryptSql(stQuery, "<encryption-key-2>")
                    End If

                    .Properties.DataSource = LoadCollection(stQuery, keyusedforencrypt, logintype, serverlist(0), stt, mode).DefaultView
                    ' Only one field is selected, so the single column serves as both what is
                    ' shown and what is stored as EditValue.
                    .Properties.Columns.Add(New LookUpColumnInfo("indianstate", 10, "Indian State"))
                    .Properties.DisplayMember = "indianstate"
                    .Properties.ValueMember = "indianstate"
                    'CDSL Related Changes
                    .Properties.ShowPopupShadow = False

                    .Properties.SearchMode = SearchMode.AutoComplete
                End If
            End With

        Catch ex As Exception
            HandleException(ex, Nothing)
        End Try
    End Sub

End Class
