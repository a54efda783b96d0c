' Keeps the KRA state lookups in step with the general-info state names, builds a quoted list of
' multi-firm client codes, and loads the account-type lookup from the exchange table. It also runs
' an F2 DP search that fills the client code box, and filters keystrokes in that box. Because of
' Option Compare Text, string comparisons in this file ignore letter case, including the Select
' Case labels and the "Genericdemat" checks.
Option Compare Text

Imports CCMService.Entity
Imports CCMService.Authentication
Imports GOauth.Authentication
Imports System.Security.Permissions
Imports CCMService.Common
Imports DevExpress.XtraGrid.Columns
Imports TORVEDOR.clsDB
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraSpreadsheet.Commands
Imports Renci.SshNet.Messages.Authentication
Imports System.Runtime.CompilerServices

Partial Public Class FrmClientMaster_New
    Inherits DevExpress.XtraEditors.XtraForm
    Implements IMenuDetails

    ''' <summary>
    ''' If this is empty, KeyDown returns at once, so F2 opens no search and Space is not
    ''' suppressed.
    ''' </summary>
    Friend pcRefAc As String

    ''' <summary>
    ''' Finds the general-info state text in the matching KRA lookup through
    ''' GetKeyValueByDisplayText and writes that key back as the KRA EditValue. A field name
    ''' matching neither case changes nothing.
    ''' </summary>
    Sub setkrastate(ByRef lcfield As String)
        Select Case lcfield

            Case "State of Residence"
                Dim lcstate As String
                lcstate = Trim(loUsrGenInfo.leGenpermstate.EditValue)
                ' The key must be neither DBNull nor Nothing before it is converted to Integer.
                ' State text that is not in the KRA list leaves the KRA state as it was.
                If Not IsDBNull(loUsrKRADetails.lefhkrapfrstate.Properties.GetKeyValueByDisplayText(lcstate)) AndAlso loUsrKRADetails.lefhkrapfrstate.Properties.GetKeyValueByDisplayText(lcstate) IsNot Nothing Then
                    Dim lcstatecode As Integer
                    lcstatecode = loUsrKRADetails.lefhkrapfrstate.Properties.GetKeyValueByDisplayText(lcstate)
                    ' Converting to Integer and padding to three digits turns a key of 27 into
                    ' "027".
                    loUsrKRADetails.lefhkrapfrstate.EditValue = lcstatecode.ToString.PadLeft(3, "0")

                End If
            Case "State of Correspondence"
                Dim lcstate As String
                lcstate = Trim(loUsrGenInfo.leGencorrestate.EditValue)
                If Not IsDBNull(loUsrKRADetails.lefhkracorraddressstate.Properties.GetKeyValueByDisplayText(lcstate)) AndAlso loUsrKRADetails.lefhkracorraddressstate.Properties.GetKeyValueByDisplayText(lcstate) IsNot Nothing Then
                    Dim lcstatecode As Integer
                    lcstatecode = loUsrKRADetails.lefhkracorraddressstate.Properties.GetKeyValueByDisplayText(lcstate)
                    loUsrKRADetails.lefhkracorraddressstate.EditValue = lcstatecode.ToString.PadLeft(3, "0")

                End If
        End Select

    End Sub
    ''' <summary>
    ''' Wraps each non-deleted row's ClientCode in single quotes and doubles any embedded quotes.
    ''' The codes are joined with ", " and enclosed in parentheses, so A1 and O'K give ('A1',
    ''' 'O''K').
    ''' </summary>
    Private ReadOnly Property pcClientList() As String Implements IMenuDetails.pcClientList

        Get
            Dim lcClientCode As String = String.Empty
            For Each dr In TryCast(loUsrMultiFirm.grVwMultifirmDetails.DataSource, DataView).ToTable().Rows.Cast(Of Object).Where(Function(dataRows) dataRows.RowState <> DataRowState.Deleted).Select(Function(dataRows) dataRows)
                lcClientCode = lcClientCode + "'" + dr("ClientCode").ToString.Replace("'", "''") + "', "

            Next
            ' With no rows the accumulator is still empty, so an empty string is returned instead
            ' of "()".
            If String.IsNullOrEmpty(lcClientCode.Trim()) Then Return String.Empty
            ' Cuts at the last comma, which removes the trailing ", " left by the loop.
            lcClientCode = lcClientCode.Substring(0, lcClientCode.LastIndexOf(","))
            lcClientCode = "(" & lcClientCode & ")"
            Return lcClientCode
        End Get
    End Property


    Private Sub leAcType_HandleCreated(sender As Object, e As System.EventArgs) Handles leAcType.HandleCreated
        Dim lccompcode As String = String.Empty
        Dim msgError As String = String.Empty
        Try
            ' The query runs only while the lookup has no DataSource, so recreating the handle
            ' does not reload or duplicate the columns.
            If leAcType.Properties.DataSource Is Nothing Then
                lccompcode = lccompcode & "SELECT Xn_code AS Code,xn_name AS Name FROM T_EXCHANGE " & ControlChars.NewLine

                ' In test mode a debug marker with a random function name is appended and the
                ' query is logged. The query is then encrypted with the "GenInfo" key before it is
                ' run.
                If pnTestMode = 1 Then
                    pcFuncName = Rnd()
                    lccompcode = lccompcode & "-- DEBUG FUNCTION " & pcFuncName
                    Logger.WriteLog(LogCategory.Debug, "Debug Query for " & lccompcode)
                    lccompcode = CommonCryptoEngine.EncryptSql(lccompcode, "GenInfo")
                End If
                leAcType.Properties.DataSource = getDefaultTableView(lccompcode, pcConnString, pcProvider, pcConnSchema(0), msgError, pnTestMode).DefaultView
                With leAcType.Properties
                    .TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.HideTextEditor
                    .SearchMode = DevExpress.XtraEditors.Controls.SearchMode.AutoComplete
                    ' Name (width 20) is what the user sees and Code (width 10) is the EditValue.
                    ' Code is hidden, so KeyDown reads the exchange code through
                    ' leAcType.EditValue.
                    Dim acType As Integer = .Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("Name", 20, "ACC TYPE"))
                    Dim acCode As Integer = .Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("Code", 10, "ACC TYPE CODE"))
                    .DisplayMember = "Name"
                    .ValueMember = "Code"
                    .Columns("Code").Visible = False
                    .ShowPopupShadow = False
                End With
            End If
        Catch ex As Exception
            ' If the failure comes before DataSource is assigned, it stays Nothing, and the load
            ' runs again on the next handle creation.
            HandleError(ex, Me)

        End Try
    End Sub
    ''' <summary>
    ''' F2 opens a DP search and copies the first pipe-separated field of the chosen result into
    ''' ctxtClientCode. Space is swallowed so spaces cannot be typed.
    ''' </summary>
    Private Sub ctxtClientCode_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles ctxtClientCode.KeyDown
        Dim frmSearchObj As New frmCommonSearch
        Try
            If pcRefAc = "" Then


                Exit Sub
            End If
            If e.KeyCode = Keys.F2 Then

                Using loCmnSearch As New frmCommonSearch
                ' This check on the database name comes first. The module-name branch runs only
                ' when the database name is not "Genericdemat".
                If pcDbName = "Genericdemat" Then
                    Dim lcSearchRet() As String
                    Dim FSelectPart As String = String.Empty

                    FSelectPart &= "SELECT  dpname AS 'DP Name',dpcode AS 'DP Code',"
                    FSelectPart &= "accountgroup AS 'Account Group',sebiregno AS 'Depository code',"
                    FSelectPart &= "DPDefault AS 'DPDefault',boid AS 'BOID' "
                    FSelectPart &= "FROM ClientDpMaster "
                    FSelectPart &= "where (isdeleted is null or isdeleted=0) "
                    ' On Oracle, text from GetDbSpecificSql is appended to the query.
                    If pnDatabaseType = DatabaseType.Oracle Then FSelectPart &= GetDbSpecificSql("", "")

                    Select Case leAcType.EditValue
                        Case 3
                            FSelectPart &= ""
                        Case 5
                            FSelectPart &= ""
                        Case 6
                            FSelectPart &= ""
                        Case 7
                            FSelectPart &= ""
                    End Select

                    With loCmnSearch
                        pcSearchString = String.Empty
                        .pcSearchFormCap = "DP Search"

                        .StartPosition = FormStartPosition.CenterParent
                        .SearchFiledsList = "dpname,dpcode,accountgroup,sebiregno,DPDefault,boid"
                        .SearchSQL = FSelectPart


                        Dim lcSearchTxt As String = .ctxtSreachText.Text.ToUpper


                        .OrderBy = " ORDER BY dpcode"

                        Dim dlg As DialogResult = .ShowDialog()


                        ' An empty ResultList means nothing was chosen. Exit Sub leaves the client
                        ' code unchanged, and the Using block and Finally still dispose the forms.
                        If .ResultList.Trim() = "" Then
                            Exit Sub

                        End If

                        ' The dialog returns the chosen row as one pipe-delimited string, and only
                        ' its first element is used.
                        lcSearchRet = Split(loCmnSearch.pcSearchRetString, "|")

                        ctxtClientCode.Text = lcSearchRet(0).ToString.Trim
                    End With

                ElseIf pcModuleName = "Genericdemat" Then
                    Dim lcSearchRet() As String
                    Dim lcSearchSQL As String = String.Empty
                    lcSearchSQL = "SELECT  dpname AS 'DP Name',dpcode AS 'DP Code',accountgroup AS 'Account Group',"
                    lcSearchSQL &= "sebiregno AS 'Depository code',DPDefault AS 'DPDefault', boid AS 'BOID' "
                    lcSearchSQL &= "FROM ClientDpMaster where (isdeleted is null or isdeleted=0)"
                    ' Limits DPs to the dpAstatus equal to the selected account type's Code, which
                    ' is concatenated straight into the SQL.
                    lcSearchSQL &= " and dpAstatus = " & leAcType.EditValue & ""
                    If pnDatabaseType = DatabaseType.Oracle Then lcSearchSQL &= GetDbSpecificSql("", "")

                    ' Same debug marking and logging as the account-type load, but encrypted with
                    ' an empty key instead of "GenInfo".
                    If pnTestMode = 1 Then
                        pcFuncName = Rnd()
                        lcSearchSQL = lcSearchSQL & "-- DEBUG FUNCTION " & pcFuncName
                        Logger.WriteLog(LogCategory.Debug, "Debug Query for " & lcSearchSQL)
                        lcSearchSQL = CommonCryptoEngine.EncryptSql(lcSearchSQL, "")
                    End If

                    With loCmnSearch
                        pcSearchString = ""
                        .pcSearchFormCap = "DPNRI Master Search"

                        .StartPosition = FormStartPosition.CenterParent
                        .SearchFiledsList = "cliType,clicode,name1,deptcode"
                        .SearchSQL = lcSearchSQL

                        .ctxtSreachText.Text.ToUpper()

                        .OrderBy = " ORDER BY clicode"
                        Dim dlg As DialogResult = .ShowDialog()

                        If .ResultList.Trim() = "" Then
                            Exit Sub

                        End If

                        lcSearchRet = Split(loCmnSearch.pcSearchRetString, "|")


                        ctxtClientCode.Text = lcSearchRet(0).ToString.Trim
                    End With
                End If
                End Using

            ElseIf e.KeyCode = Keys.Space Then
                ' SuppressKeyPress stops the space before it reaches the text box or the KeyPress
                ' handler.
                e.SuppressKeyPress = True
            End If
        Catch ex As Exception
            HandleError(ex, Nothing)

        Finally
            ' Runs on every exit path, including the early returns inside Try, and disposes
            ' frmSearchObj. The dialog actually shown is disposed by its Using block.
            frmSearchObj.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Each typed character is checked against the sender's mask, read late-bound through
    ''' sender.Properties.Mask. A rejected character is replaced with the null character.
    ''' </summary>
    Private Sub ctxtClientCode_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles ctxtClientCode.KeyPress
        Dim loValidation As New clsValidate.CustomValidationRule

        If (loValidation.Validate(sender, e.KeyChar, sender.Properties.Mask & ".Text", "", False)) = False Then
            e.KeyChar = Nothing
        End If
    End Sub

End Class
