' Drives a master-record form: it loads rows for a display list and a single record chosen by
' code, and it turns toolbar clicks into form events that clear the form or open a browse dialog.
' Each query is built from ExecField text. When gsFilterForSitewise matches, the query is also
' given a random suffix and encrypted. It then goes through GP.ExecuteQuery, whose two-character
' status prefix is checked before rows are used. The browse handler passes the picked code to
' LD_CallDNFind, which copies the first returned row into the edit controls. Under Option Compare
' Text, string equality ignores case, including the toolbar names and the sitewise flag below.
Option Compare Text

Imports System.Data
Imports Microsoft.Win32
Imports WindowsApplication1.LDCCMDB
Imports System.DateTime
Imports System.Runtime.InteropServices
Imports System.Data.OleDb
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraEditors
Imports CCMService.Common

Partial Public Class frmidbidstmast
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Loads the list shown in DNFillDisplay; lcResult is not declared in this method, so the
    ''' fetched table is kept in a class member after the call.
    ''' </summary>
    Private Sub LD_CallDNF()
        Try
            Dim lcErrorField As String

            lcErrorField = ""

            Dim lcDNFField As String = ""
            lcDNFField &= ExecField(5010684)
            lcDNFField &= ExecField(5010820)
            ' When the sitewise flag matches, a random Rnd value (for example 0.7055475) is
            ' appended as text and the plain statement is logged. The whole statement is then
            ' encrypted with EncryptSql and logged again, so ExecuteQuery receives the encrypted
            ' text.
            If gsFilterForSitewise = ExecField(38015) Then
                RowData = Rnd()
                lcDNFField &= ExecField(38018) & RowData
                Logger.WriteLog(LogCategory.Information, ExecField(38023) + lcDNFField)
                lcDNFField = CommonCryptoEngine.EncryptSql(lcDNFField, ExecField(38056))
                Logger.WriteLog(LogCategory.Information, ExecField(38089) + lcDNFField)
            End If

            lcResult = GP.ExecuteQuery(lcDNFField, gsUSERID, gsPassword, giSiteKey(0),
                                                lcErrorField, gsFilterForSitewise)

            ' The first two characters of the trimmed error text act as a status code; any other
            ' code shows the rest of the message and leaves before the list is bound.
            If lcErrorField.Trim().Substring(0, 2) <> ExecField(2104) Then
                Dim lcResponse As DialogResult = XtraMessageBox.Show(lcErrorField.Substring(2).Trim, ExecField(1127371) & Me.Text,
                    MessageBoxButtons.OK)
                Exit Sub
            End If

            ' An empty result leaves the previously bound DataSource in place rather than clearing
            ' the list.
            If lcResult.Rows.Count > 0 Then
                DNFillDisplay.DataSource = lcResult.DefaultView
            End If
            Exit Sub
        Catch ex As Exception
            ex.LDErrorHandler(Me)
        End Try
    End Sub
    ''' <summary>
    ''' Fetches one record by its code and copies the first returned row into the edit controls.
    ''' </summary>
    Private Sub LD_CallDNFind(ByVal vcFieldValue As String)
        Try
            Dim lcSql, lcErrorField As String
            Dim lcResult As DataTable

            ' Comparing a String with Nothing is also true for an empty string, so both cases
            ' leave without querying.
            If vcFieldValue = Nothing Then Exit Sub

            lcErrorField = ""
            lcSql = ""

            lcSql &= ExecField(5010881)
            lcSql &= ExecField(5011105)
            lcSql &= ExecField(5011331)
            lcSql &= ExecField(5011551)
            lcSql &= ExecField(5011761)
            lcSql &= ExecField(5012009)
            lcSql &= ExecField(5012237)
            lcSql &= ExecField(5012461)
            lcSql &= ExecField(5012741)
            ' Doubling single quotes keeps the trimmed code inside its SQL literal; for example
            ' O'Neil is sent as O''Neil.
            lcSql &= ExecField(5012967) & vcFieldValue.Trim.Replace("'", "''") & ExecField(14452)

            If gsFilterForSitewise = ExecField(38015) Then
                RowData = Rnd()
                lcSql &= ExecField(38018) & RowData
                Logger.WriteLog(LogCategory.Information, ExecField(38023) + lcSql)
                lcSql = CommonCryptoEngine.EncryptSql(lcSql, ExecField(38056))
                Logger.WriteLog(LogCategory.Information, ExecField(38089) + lcSql)
            End If

            lcResult = GP.ExecuteQuery(lcSql, gsUSERID, gsPassword, giSiteKey(0),
                                                lcErrorField, gsFilterForSitewise)

            ' Here a non-matching status only shows the message; the method then goes on to the
            ' row check.
            If lcErrorField.Trim().Substring(0, 2) <> ExecField(2104) Then
                Dim lcResponse As DialogResult = XtraMessageBox.Show(lcErrorField.Substring(2).Trim, ExecField(1127371) & Me.Text,
                    MessageBoxButtons.OK)
            End If

            ' Only row 0 is used; any further matching rows are ignored.
            If lcResult.Rows.Count = 0 Then Exit Sub

            ' ToString on a DBNull column yields empty text, so a missing value clears the control
            ' instead of raising an error.
            ctxtDSTCode.Text = Trim((lcResult(0)(ExecField(5013024)).ToString()))
            ctxtDSTName.Text = Trim(lcResult(0)(ExecField(5013041)).ToString())
            leRegionCode.Text = Trim(lcResult(0)(ExecField(4977481)).ToString())
            ctxtRegionName.Text = Trim(lcResult(0)(ExecField(4977504)).ToString())
            leCityCode.Text = Trim((lcResult(0)(ExecField(4993872)).ToString()))
            ctxtCityDescription.Text = Trim(lcResult(0)(ExecField(5013058)).ToString())
            leCityMast.Text = Trim((lcResult(0)(ExecField(4993891)).ToString()))
            leBranchCode.Text = Trim((lcResult(0)(ExecField(1430515)).ToString()))
            ctxtBranchName.Text = Trim(lcResult(0)(ExecField(1430532)).ToString())
            ctxtAddress1.Text = Trim(lcResult(0)(ExecField(4889842)).ToString())
            ctxtAddress2.Text = Trim(lcResult(0)(ExecField(4889861)).ToString())
            ctxtAddress3.Text = Trim(lcResult(0)(ExecField(4889880)).ToString())
            ctxtPinCode.Text = Trim(lcResult(0)(ExecField(4889910)).ToString())
            leStateMast.Text = Trim(lcResult(0)(ExecField(4889919)).ToString())
            ctxtCountry.Text = Trim(lcResult(0)(ExecField(4981475)).ToString())
            ctxtPhonenumber.Text = Trim(lcResult(0)(ExecField(4981492)).ToString())
            ctxtFaxnumber.Text = Trim(lcResult(0)(ExecField(4981517)).ToString())
            ctxtMobileNumber.Text = Trim(lcResult(0)(ExecField(5007547)).ToString())
            ' IIf evaluates both branches and returns Object, converted to Boolean; the box is
            ' checked only when the column equals ExecField(2193) under the text comparison.
            chkSendSMS.Checked = IIf(Trim(lcResult(0)(ExecField(5007574)).ToString()) = ExecField(2193), True, False)
            ctxtEmailID.Text = Trim(lcResult(0)(ExecField(5007591)).ToString())
            ctxtContactPerson.Text = Trim(lcResult(0)(ExecField(5007608)).ToString())
            Exit Sub
        Catch ex As Exception
            ex.LDErrorHandler(Me)
        End Try
    End Sub
    ''' <summary>
    ''' Maps a toolbar click to one of the form's events by the clicked item's Name; the first
    ''' matching name wins and an unmatched name raises nothing.
    ''' </summary>
    Private Sub LD_FieldSearch(ByVal cobjSender As System.Object, ByVal ceButtonClick As DevExpress.XtraBars.ItemClickEventArgs) Handles brMainMenu.ItemClick
        Try

            If ceButtonClick.Item.Name = ExecField(1331807) Then
                RaiseEvent PrimaryKeyClicked()
            ElseIf ceButtonClick.Item.Name = ExecField(71262) Then
                RaiseEvent AddClicked()
            ElseIf ceButtonClick.Item.Name = ExecField(71280) Then
                RaiseEvent EditClicked()
            ElseIf ceButtonClick.Item.Name = ExecField(71298) Then
                RaiseEvent DeleteClicked()
            ElseIf ceButtonClick.Item.Name = ExecField(71289) Then
                RaiseEvent ClearClicked()
            ElseIf ceButtonClick.Item.Name = ExecField(1280714) Then
                RaiseEvent SaveClicked()
            ElseIf ceButtonClick.Item.Name = ExecField(1331825) Then
                RaiseEvent CancelClicked()
            ElseIf ceButtonClick.Item.Name = ExecField(1331838) Then
                RaiseEvent ExitClicked()
            ElseIf ceButtonClick.Item.Name = ExecField(1331814) Then
                RaiseEvent PopulateFieldsClicked()
            End If
            Exit Sub
        Catch ex As Exception
            ex.LDErrorHandler(Me)
        End Try
    End Sub

    ''' <summary>
    ''' Puts the form back into entry mode: controls cleared, movement status set, editing and
    ''' toolbar state set, then single items adjusted.
    ''' </summary>
    Private Sub LD_Clear() Handles Me.ClearClicked
        Dim lcTemp As Object

        LD_ClearControls(Me)
        cgMovementStatus = ExecField(135876)
        LD_EnableChange(Me, True)
        LD_EnableDisableToolBar(brMainMenu, ExecField(1884))

        ' lcTemp is an Object, so Caption and Enabled are resolved at run time; this loop matches
        ' on Caption, not Name as LD_FieldSearch does, and Or evaluates both comparisons.
        For Each lcTemp In brMainMenu.Items
            If lcTemp.Caption = ExecField(71298) Or lcTemp.Caption = ExecField(71289) Then lcTemp.Enabled = False
        Next
        ' These are set after LD_EnableChange(Me, True), so these later assignments are the ones
        ' that hold.
        DNFillDisplay.Enabled = False
        ctxtRegionName.Enabled = False
        ctxtCityDescription.Enabled = False
        ctxtBranchName.Enabled = False
        ctxtDSTCode.Text = ""
        ctxtDSTCode.Focus()
    End Sub

    ''' <summary>
    ''' Opens the shared browse dialog with a list query, then loads the chosen record and moves the
    ''' list to the position the dialog reports.
    ''' </summary>
    Private Sub LD_PrimaryKey() Handles Me.PrimaryKeyClicked
        Dim lcBrowForm As New FrmCommonBrowse
        Dim lcBrowString As String = ""
        Dim lcCommReturn As DialogResult

        lcBrowString &= ExecField(5013077)
        lcBrowString &= ExecField(5013233)
        lcBrowString &= ExecField(5013391)
        lcBrowString &= ExecField(5013549)
        lcBrowString &= ExecField(5013699)
        lcBrowString &= ExecField(5013829)
        lcBrowString &= ExecField(5013946)
        lcBrowString &= ExecField(5014112)
        lcBrowString &= ExecField(5014274)
        lcBrowString &= ExecField(5014448)

        ' The same sitewise suffix and encryption step is applied before the text is handed to the
        ' dialog as pcBrowQuery.
        If gsFilterForSitewise = ExecField(38015) Then
            RowData = Rnd()
            lcBrowString &= ExecField(38018) & RowData
            Logger.WriteLog(LogCategory.Information, ExecField(38023) + lcBrowString)
            lcBrowString = CommonCryptoEngine.EncryptSql(lcBrowString, ExecField(38056))
            Logger.WriteLog(LogCategory.Information, ExecField(38089) + lcBrowString)
        End If

        ' Using disposes the dialog on every exit path, including the early Exit Sub when nothing
        ' was picked.
        Using lcBrowForm
        With lcBrowForm
            .pcBrowFormCap = ExecField(5014563)
            .pcColWidth = ExecField(5014628)
            .pcBrowQuery = lcBrowString
            .pcBrowseInputString = ExecField(5014762)
            lcCommReturn = .ShowDialog(Me)
            ' An empty return string means no row was chosen, so the current form contents stay as
            ' they are.
            If .pcBrowRetString = String.Empty Then Exit Sub
            ' The chosen record is loaded into the controls first; DNFillDisplay is then moved to
            ' pnNetPosition as reported by the dialog.
            LD_CallDNFind(lcBrowForm.pcBrowRetString)
            DNFillDisplay.Position = .pnNetPosition
        End With
        End Using
    End Sub

End Class
