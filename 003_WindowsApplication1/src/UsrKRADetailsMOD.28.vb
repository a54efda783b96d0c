' Handles validation and handle-creation events on the KRA details control, copying values into
' sibling controls reached through gClientMaster and filling DevExpress lookup editors from
' ld_lookup rows. Several handlers act only when gLatestRecord(16) equals "1099793", so that
' shared record must be loaded before these controls validate. Each lookup loader builds a SQL
' string; when gDatabaseType is "O" it appends a random order term, logs the SQL, and encrypts it
' with CommonCryptoEngine. ZENSATRO.GetData then runs the SQL with the global connection and
' credentials. Option Compare Text makes the = and <> string tests in this file case-insensitive.
Option Compare Text

Imports CCMService.Common
Imports DevExpress.Utils
Imports DevExpress.XtraEditors.Controls

Partial Public Class UsrKRADetailsMOD
    Inherits DevExpress.XtraEditors.XtraUserControl

    ''' <summary>
    ''' Runs on Validating of three editors; sender is late bound, so sender.Text is resolved at run
    ''' time.
    ''' </summary>
    Private Sub ctxtfhkraentity_Leave(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles lefhkrapoliticalconn.Validating, lethkrapoliticalconn.Validating, leshkrapoliticalconn.Validating

        Dim strTextvalue As String = ""

        ' Exits when no client code is set or the record value differs from "1099793"; because Or
        ' does not short-circuit, gLatestRecord(16) is still read when the client code is empty.
        If gClientMaster.strClientCode = "" Or gLatestRecord(16) <> "1099793" Then Exit Sub

        If gLatestRecord(16) = "1099793" Then
            strTextvalue = ""
            ' Text compare means "cdsl" also matches; the CDSL-side description wins, and the NSDL
            ' one is taken only when the CDSL one trims to empty.
            If sender.Text = "CDSL" Then
                If gClientMaster.loUsrCDSLDetails.ctxtcdslshpannumber.Properties.AccessibleDescription.Trim <> "" Then
                    strTextvalue = gClientMaster.loUsrCDSLDetails.ctxtcdslshpannumber.Properties.AccessibleDescription.Trim
                ElseIf gClientMaster.loUsrNSDLDetails.ctxtnsdlshpan.Properties.AccessibleDescription.Trim <> "" Then
                    strTextvalue = gClientMaster.loUsrNSDLDetails.ctxtnsdlshpan.Properties.AccessibleDescription.Trim
                End If
            ElseIf sender.Text = "NSDL" Then
                ' NSDL reads the th fields in the same CDSL-then-NSDL order; any other sender text
                ' leaves strTextvalue empty.
                If gClientMaster.loUsrCDSLDetails.ctxtcdslthpannumber.Properties.AccessibleDescription.Trim <> "" Then
                    strTextvalue = gClientMaster.loUsrCDSLDetails.ctxtcdslthpannumber.Properties.AccessibleDescription.Trim
                ElseIf gClientMaster.loUsrNSDLDetails.ctxtnsdlthpan.Properties.AccessibleDescription.Trim <> "" Then
                    strTextvalue = gClientMaster.loUsrNSDLDetails.ctxtnsdlthpan.Properties.AccessibleDescription.Trim
                End If
            End If


        End If



    End Sub

    ''' <summary>
    ''' Runs when ctxtfhkraentity validates and fills the annual income lookup on the NSDL details
    ''' control only while its DataSource is Nothing, so the filter chosen on the first successful
    ''' run stays for later validations.
    ''' </summary>
    Private Sub lensdlannualincome_Leave(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles ctxtfhkraentity.Validating
        Dim strSql As String = ""
        Dim strFilter As String = ""
        Try
            With gClientMaster.loUsrNSDLDetails.lensdlannualincome
                If .Properties.DataSource Is Nothing Then
                    ' The alias " Description" keeps its leading space, and the column and
                    ' ValueMember below must match it exactly.
                    strSql = strSql & "select lookup as ""Code"", description as "" Description"",lucn as ""UCN"" from ld_lookup where lustmid=255"
                    ' Example: entity text "NSDL" keeps only rows with lucn 'NY'; any other text,
                    ' including empty, keeps the remaining rows.
                    If gClientMaster.loUsrKRADetails.ctxtfhkraentity.Text = "NSDL" Then
                        strSql = strSql & " And lucn = 'NY'"

                    Else
                        strSql = strSql & " And lucn <> 'NY'"
                    End If
                    If gDatabaseType = "O" Then
                        ' Rnd() yields a value in [0,1) that is appended as the order term.
                        gencryptSQL = Rnd()
                        strSql = strSql & " order by " & gencryptSQL
                        Logger.WriteLog(LogCategory.Debug, "SQL : " & strSql)
                        ' Logging happens both before and after encryption, so the plain SQL also
                        ' reaches the debug log.
                        strSql = CommonCryptoEngine.EncryptSql(strSql, "ENCRYPTION_KEY_PLACEHOLDER")
                        Logger.WriteLog(LogCategory.Debug, "Encrypted SQL : " & strSql)
                    End If
                    ' a and b receive the column indexes returned by Add.
                    Dim a As Integer = .Properties.Columns.Add(New LookUpColumnInfo("Code", 40, "Code"))
                    Dim b As Integer = .Properties.Columns.Add(New LookUpColumnInfo(" Description", 2, "Description"))
                    .Properties.Columns.Add(New LookUpColumnInfo("UCN", 40, "UCN"))
                    .Properties.DataSource = ZENSATRO.GetData(strSql, gConnectiondetails, gUsername, gUserpassword(0), strFilter, gDatabaseType).DefaultView
                    ' The editor displays UCN, while its EditValue comes from the " Description"
                    ' column.
                    .Properties.DisplayMember = "UCN"
                    .Properties.ValueMember = " Description"
                    .Properties.ShowPopupShadow = False
                    ' BestFit sizes columns to the loaded rows, so it must follow the DataSource
                    ' assignment.
                    Dim cw As Integer = .Properties.BestFit()
                    .Properties.SearchMode = SearchMode.AutoComplete

                End If
            End With
        Catch ex As Exception
            ' If GetData throws, DataSource stays Nothing, so the next validation tries the load
            ' again.
            Call ErrorHandler(ex, Nothing)
        End Try
    End Sub
    ''' <summary>
    ''' Mirrors the address type into the FATCA control, setting both Text and EditValue so display
    ''' and value agree.
    ''' </summary>
    Private Sub leCorrAddressType_Leave(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles leCorrAddressType.Validating
        If gLatestRecord(16) = "1099793" Then
            gClientMaster.loUsrFATCADet.leFatcaAddressType.Text = leCorrAddressType.Text
            gClientMaster.loUsrFATCADet.leFatcaAddressType.EditValue = leCorrAddressType.EditValue
        End If
    End Sub

    ''' <summary>
    ''' This handler and the next both write to leFatcaSHAddressType, so whichever editor validates
    ''' last sets its value.
    ''' </summary>
    Private Sub lethCorrAddressType_Leave(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles lethCorrAddressType.Validating

        If gLatestRecord(16) = "1099793" Then
            gClientMaster.loUsrFATCADet.leFatcaSHAddressType.Text = lethCorrAddressType.Text
            gClientMaster.loUsrFATCADet.leFatcaSHAddressType.EditValue = lethCorrAddressType.EditValue
        End If

    End Sub
    Private Sub leshCorrAddressType_Leave(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles leshCorrAddressType.Validating

        If gLatestRecord(16) = "1099793" Then
            gClientMaster.loUsrFATCADet.leFatcaSHAddressType.Text = leshCorrAddressType.Text
            gClientMaster.loUsrFATCADet.leFatcaSHAddressType.EditValue = leshCorrAddressType.EditValue
        End If

    End Sub
    ''' <summary>
    ''' Shared by two prefix editors; loads lustmid 175 codes when an editor's handle is created,
    ''' and an existing DataSource keeps a recreated handle from reloading.
    ''' </summary>
    Private Sub lePoaPrefix_HandleCreated(ByVal sender As Object, ByVal e As System.EventArgs) Handles leckpoaprefix.HandleCreated, leckgurprefix.HandleCreated
        Dim strSql As String = ""
        Dim strFilter As String = ""
        Try
            With sender
                If .Properties.DataSource Is Nothing Then
                    strSql = strSql & "select lookup as ""Code"", description as ""  Description"" from ld_lookup "
                    strSql = strSql & " where lustmid=175 order by lookup"
                    If gDatabaseType = "O" Then
                        gencryptSQL = Rnd()
                        strSql = strSql & " order by " & gencryptSQL
                        Logger.WriteLog(LogCategory.Debug, "SQL : " & strSql)
                        strSql = CommonCryptoEngine.EncryptSql(strSql, "ENCRYPTION_KEY_PLACEHOLDER")
                        Logger.WriteLog(LogCategory.Debug, "Encrypted SQL : " & strSql)
                    End If
                    .Properties.DataSource = ZENSATRO.GetData(strSql, gConnectiondetails, gUsername, gUserpassword(0), strFilter, gDatabaseType).DefaultView
                    .Properties.Columns.Add(New LookUpColumnInfo("Code", 10, "Code"))
                    ' Code is both shown and stored, and HideTextEditor limits entry to picking
                    ' from the popup.
                    .Properties.DisplayMember = "Code"
                    .Properties.ValueMember = "Code"
                    .Properties.TextEditStyle = TextEditStyles.HideTextEditor
                    .Properties.ShowPopupShadow = False
                    .Properties.SearchMode = SearchMode.AutoComplete
                End If
            End With

        Catch ex As Exception
            Call ErrorHandler(ex, Nothing)

        End Try

    End Sub
    ''' <summary>
    ''' Loads lustmid 250 rows into the editor when its handle is created.
    ''' </summary>
    Private Sub lefhkragender_HandleCreated(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lefhkragender.HandleCreated

        Dim strSql As String = ""
        Dim strFilter As String = ""
        ' Clearing DataSource first means every handle creation requeries the rows.
        lefhkragender.Properties.DataSource = Nothing
        Try
            If lefhkragender.Properties.DataSource Is Nothing Then
                strSql = strSql & "select lookup as ""Default"", description as ""Description"" from ld_lookup "
                strSql = strSql & " where lustmid=250 order by lookup"
                If gDatabaseType = "O" Then
                    gencryptSQL = Rnd()
                    strSql = strSql & " order by " & gencryptSQL
                    Logger.WriteLog(LogCategory.Debug, "SQL : " & strSql)
                    strSql = CommonCryptoEngine.EncryptSql(strSql, "ENCRYPTION_KEY_PLACEHOLDER")
                    Logger.WriteLog(LogCategory.Debug, "Encrypted SQL : " & strSql)
                End If
                With lefhkragender
                    .Properties.DataSource = ZENSATRO.GetData(strSql, gConnectiondetails, gUsername, gUserpassword(0), strFilter, gDatabaseType).DefaultView
                    ' Columns.Clear keeps repeated loads from adding a second Default column.
                    .Properties.Columns.Clear()
                    .Properties.Columns.Add(New LookUpColumnInfo("Default", 10, "Default"))
                    .Properties.DisplayMember = "Default"
                    .Properties.ValueMember = "Default"
                    .Properties.ShowPopupShadow = False
                    .Properties.SearchMode = SearchMode.AutoComplete
                    .Properties.TextEditStyle = TextEditStyles.HideTextEditor
                    ' Space becomes the key that opens and closes the popup.
                    .Properties.CloseUpKey = New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.Space)
                End With
            End If


        Catch ex As Exception
            Call ErrorHandler(ex, Nothing)

        End Try

    End Sub

End Class
