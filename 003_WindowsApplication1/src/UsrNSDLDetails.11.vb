' Fills DevExpress lookup editors with active rows of the parameters table, and opens a signatory
' dialog from a button. Each HandleCreated handler builds a select filtered by one gnparcod value
' and gnparstat = 1. When gc_BUIsEncrypted is 1, it appends a fresh random salt to the query, logs
' it and encrypts it. It then binds whatever GetDataSet_BO returns and sets the display member,
' value member and columns. Every handler overwrites the shared gc_RandomSalt and reads
' gd_BODateFormat, gc_BUSCHEMAID and ss1_BO(0). Because loading runs at handle creation, each list
' is filled once its control first gets a window handle.
Option Compare Text
Imports CCMService.Common
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls
Partial Public Class UsrNSDLDetails
    Inherits DevExpress.XtraEditors.XtraUserControl

    ''' <summary>
    ''' One handler serves all three nominee editors, all loaded with parameter code 125. Value and
    ''' display member are both GCPRNAL, so EditValue holds the text, not GNPARID.
    ''' </summary>
    Private Sub le1stnomincapind_HandleCreated(sender As Object, e As EventArgs) Handles le1stnomincapind.HandleCreated, le2ndnomincapind.HandleCreated, le3rdnomincapind.HandleCreated
        Dim str_SQL As String = ""
        Dim temp_message As String = ""
        str_SQL = "select GNPARID," & " GCPRNAM, GCPRNAL" & " from parameters "
        str_SQL &= " where gnparcod='125' AND gnparstat = 1 "

        ' With sender works on an Object, so .properties and the other members are bound late at
        ' run time. This is why their lowercase spelling still resolves.
        With sender
            If gc_BUIsEncrypted = 1 Then
                ' Rnd returns a Single in [0, 1), so the salt is text such as "0.7055475". It is
                ' written to the shared gc_RandomSalt, which the next handler to run overwrites.
                gc_RandomSalt = CStr(Rnd())
                str_SQL = str_SQL & "SQL_SEPARATOR_PLACEHOLDER" & gc_RandomSalt
                ' The log line is written before encryption, so it records the plain query with
                ' the salt attached.
                Logger.WriteLog(LogCategory.Debug, "SQL_LOG_PREFIX_PLACEHOLDER" & str_SQL)
                ' From here on str_SQL holds only the encrypted form. The flag gc_BUIsEncrypted is
                ' also passed to GetDataSet_BO.
                str_SQL = CommonCryptoEngine.EncryptSql(str_SQL, "ENCRYPTION_KEY_PLACEHOLDER")
            End If
            ' The first element of ss1_BO is passed to GetDataSet_BO. temp_message starts empty
            ' and is not read after the call.
            .properties.datasource = GetDataSet_BO(str_SQL, gd_BODateFormat, gc_BUSCHEMAID, ss1_BO(0), temp_message, gc_BUIsEncrypted)
            .properties.displaymember = "GCPRNAL"
            .properties.valuemember = "GCPRNAL"
            ' AutoComplete completes the typed text with the first matching row.
            ' ShowDropDown.Never keeps the popup from opening by itself as the user types.
            .properties.SearchMode = SearchMode.AutoComplete
            .properties.ShowDropDown = DevExpress.XtraEditors.Controls.ShowDropDown.Never
            .properties.ShowPopupShadow = False
            ' Existing columns are cleared first, so a second HandleCreated for the same control
            ' does not add duplicate columns.
            .properties.columns.clear()
            .properties.columns.add(New LookUpColumnInfo("GCPRNAL", 10, "GCPRNAL"))
        End With
    End Sub

    ''' <summary>
    ''' Uses parameter code 31031. ValueMember is GNPARID, so EditValue holds the ID while GCPRNAL
    ''' is shown.
    ''' </summary>
    Private Sub LeNSDLBONameChangeRea_HandleCreated(sender As Object, e As EventArgs) Handles LeNSDLBONameChangeRea.HandleCreated
        Dim str_SQL As String = ""
        Dim temp_message As String = ""
        str_SQL = "select GNPARID," & " GCPRNAM, GCPRNAL" & " from parameters "
        str_SQL &= " where gnparcod='31031' AND gnparstat = 1 "

        With LeNSDLBONameChangeRea
            If gc_BUIsEncrypted = 1 Then
                gc_RandomSalt = CStr(Rnd())
                str_SQL = str_SQL & "SQL_SEPARATOR_PLACEHOLDER" & gc_RandomSalt
                Logger.WriteLog(LogCategory.Debug, "SQL_LOG_PREFIX_PLACEHOLDER" & str_SQL)
                str_SQL = CommonCryptoEngine.EncryptSql(str_SQL, "ENCRYPTION_KEY_PLACEHOLDER")
            End If
            .Properties.DataSource = GetDataSet_BO(str_SQL, gd_BODateFormat, gc_BUSCHEMAID, ss1_BO(0), temp_message, gc_BUIsEncrypted)
            .Properties.DisplayMember = "GCPRNAL"
            .Properties.ValueMember = "GNPARID"
            .Properties.SearchMode = SearchMode.AutoComplete
            .Properties.ShowDropDown = DevExpress.XtraEditors.Controls.ShowDropDown.Never
            .Properties.ShowPopupShadow = False
            .Properties.Columns.Clear()
            ' The third argument is the column caption. The GNPARID column is narrower than the
            ' name column.
            .Properties.Columns.Add(New LookUpColumnInfo("GNPARID", 10, "NSDL BO name change Rea"))
            .Properties.Columns.Add(New LookUpColumnInfo("GCPRNAL", 20, "name"))
        End With

    End Sub

    ''' <summary>
    ''' Queries the same code 31031 as LeNSDLBONameChangeRea, so both editors list the same reasons.
    ''' </summary>
    Private Sub LeNSDLShNameChRea_HandleCreated(sender As Object, e As EventArgs) Handles LeNSDLShNameChRea.HandleCreated
        Dim str_SQL As String = ""
        Dim temp_message As String = ""
        str_SQL = "select GNPARID, " & " GCPRNAM, GCPRNAL" & " from parameters "
        str_SQL &= " where gnparcod='31031' AND gnparstat = 1 "

        With LeNSDLShNameChRea
            If gc_BUIsEncrypted = 1 Then
                gc_RandomSalt = CStr(Rnd())
                str_SQL = str_SQL & "SQL_SEPARATOR_PLACEHOLDER" & gc_RandomSalt
                Logger.WriteLog(LogCategory.Debug, "SQL_LOG_PREFIX_PLACEHOLDER" & str_SQL)
                str_SQL = CommonCryptoEngine.EncryptSql(str_SQL, "ENCRYPTION_KEY_PLACEHOLDER")
            End If
            .Properties.DataSource = GetDataSet_BO(str_SQL, gd_BODateFormat, gc_BUSCHEMAID, ss1_BO(0), temp_message, gc_BUIsEncrypted)
            .Properties.DisplayMember = "GCPRNAL"
            .Properties.ValueMember = "GNPARID"
            .Properties.SearchMode = SearchMode.AutoComplete
            .Properties.ShowDropDown = DevExpress.XtraEditors.Controls.ShowDropDown.Never
            .Properties.ShowPopupShadow = False
            .Properties.Columns.Clear()
            .Properties.Columns.Add(New LookUpColumnInfo("GNPARID", 10, "NSDL BO name change Rea"))
            .Properties.Columns.Add(New LookUpColumnInfo("GCPRNAL", 20, "name"))
        End With
    End Sub

    ''' <summary>
    ''' Also uses code 31031. The query has different spacing, but the comma and the leading space
    ''' before where still give valid SQL.
    ''' </summary>
    Private Sub LeNSDLThNameChRea_HandleCreated(sender As Object, e As EventArgs) Handles LeNSDLThNameChRea.HandleCreated
        Dim str_SQL As String = ""
        Dim temp_message As String = ""
        str_SQL = "select GNPARID," & "GCPRNAM, GCPRNAL " & " from parameters"
        str_SQL &= " where gnparcod='31031' AND gnparstat = 1 "

        With LeNSDLThNameChRea
            If gc_BUIsEncrypted = 1 Then
                gc_RandomSalt = CStr(Rnd())
                str_SQL = str_SQL & "SQL_SEPARATOR_PLACEHOLDER" & gc_RandomSalt
                Logger.WriteLog(LogCategory.Debug, "SQL_LOG_PREFIX_PLACEHOLDER" & str_SQL)
                str_SQL = CommonCryptoEngine.EncryptSql(str_SQL, "ENCRYPTION_KEY_PLACEHOLDER")
            End If
            .Properties.DataSource = GetDataSet_BO(str_SQL, gd_BODateFormat, gc_BUSCHEMAID, ss1_BO(0), temp_message, gc_BUIsEncrypted)
            .Properties.DisplayMember = "GCPRNAL"
            .Properties.ValueMember = "GNPARID"
            .Properties.SearchMode = SearchMode.AutoComplete
            .Properties.ShowDropDown = DevExpress.XtraEditors.Controls.ShowDropDown.Never
            .Properties.ShowPopupShadow = False
            .Properties.Columns.Clear()
            .Properties.Columns.Add(New LookUpColumnInfo("GNPARID", 10, "NSDL BO name change Rea"))
            .Properties.Columns.Add(New LookUpColumnInfo("GCPRNAL", 20, "name"))
        End With
    End Sub

    ''' <summary>
    ''' Uses code 31011 and shows three columns with widths 3, 10 and 20. Both GCPRNAM and GCPRNAL
    ''' are captioned "name".
    ''' </summary>
    Private Sub LeNSDLModifyCloReas_HandleCreated(sender As Object, e As EventArgs) Handles LeNSDLModifyCloReas.HandleCreated
        Dim str_SQL As String = ""
        Dim temp_message As String = ""
        str_SQL = "select GNPARID," & "GCPRNAM, GCPRNAL" & " from parameters"
        str_SQL &= " where gnparcod='31011' AND gnparstat = 1 "

        With LeNSDLModifyCloReas
            If gc_BUIsEncrypted = 1 Then
                gc_RandomSalt = CStr(Rnd())
                str_SQL = str_SQL & "SQL_SEPARATOR_PLACEHOLDER" & gc_RandomSalt
                Logger.WriteLog(LogCategory.Debug, "SQL_LOG_PREFIX_PLACEHOLDER" & str_SQL)
                str_SQL = CommonCryptoEngine.EncryptSql(str_SQL, "ENCRYPTION_KEY_PLACEHOLDER")
            End If
            .Properties.DataSource = GetDataSet_BO(str_SQL, gd_BODateFormat, gc_BUSCHEMAID, ss1_BO(0), temp_message, gc_BUIsEncrypted)
            .Properties.DisplayMember = "GCPRNAL"
            .Properties.ValueMember = "GNPARID"
            .Properties.SearchMode = SearchMode.AutoComplete
            .Properties.ShowDropDown = DevExpress.XtraEditors.Controls.ShowDropDown.Never
            .Properties.ShowPopupShadow = False
            .Properties.Columns.Clear()
            .Properties.Columns.Add(New LookUpColumnInfo("GNPARID", 3, "NSDL BO name change Rea"))
            .Properties.Columns.Add(New LookUpColumnInfo("GCPRNAM", 10, "name"))
            .Properties.Columns.Add(New LookUpColumnInfo("GCPRNAL", 20, "name"))
        End With

    End Sub

    Private Sub btnnsdlcorporatesign_Click(sender As Object, e As EventArgs) Handles btnnsdlcorporatesign.Click
        ' Under Option Compare Text this match ignores case, so "non-corporate" also opens the
        ' dialog. Any other category, including an empty one, shows the message instead.
        If lensdlcategorytype.Text = "NON-CORPORATE" Then
            Dim frmNsdlSignatory As New frmNsdlSignatory
            ' The dialog receives the current client's common client number before it is shown.
            frmNsdlSignatory.pncommonclientnumber = go_CurrentClient.mnpcommonclientnumber
            Dim dialog As Windows.Forms.DialogResult = frmNsdlSignatory.ShowDialog(Me)
            ' A form shown with ShowDialog is hidden, not disposed, when it closes, so it is
            ' disposed here by hand.
            frmNsdlSignatory.Dispose()
        Else
            XtraMessageBox.Show("Normal rule Dialogue accessed for corporate clients.", Me.Text)

        End If
    End Sub
End Class
