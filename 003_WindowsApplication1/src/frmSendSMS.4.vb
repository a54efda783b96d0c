' Fills two DevExpress grids on the SMS-sending form: one lists SMS types with a selection check
' box, the other lists message templates. Each loader builds a query and, for Oracle databases,
' tags it with a random command id and encrypts it before passing it to ExecuteQuery with the
' shared connection settings from CommonVariables. A non-empty result becomes the grid's data
' source, and its columns are then hidden, sized, made read-only or given the editors held in the
' form's two repository fields. Option Compare Text makes string comparisons here, such as the
' database-type check, case-insensitive.
Option Compare Text

Imports CCMService.Common
Imports CCMService.Entity

Imports CCMService.Authentication

Partial Public Class frmSendSMS
    Inherits DevExpress.XtraEditors.XtraForm
    Implements IMenuDetails

    ''' <summary>
    ''' Check-box editor attached to the MST_SELECT column of the SMS type grid.
    ''' </summary>
    Private rpiSelect As DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
    ''' <summary>
    ''' Pop-up memo editor attached to MSG_DEFAULT_TEMPLATE, so long template text can be opened in
    ''' a drop-down.
    ''' </summary>
    Private rpiDefault As DevExpress.XtraEditors.Repository.RepositoryItemMemoExEdit


    Private Sub LoadData_SMSType()

        Dim sSQL As String = ""
        Dim sError As String = ""
        Dim arResult As New DataTable

        ' SQL statement finds the records of SMS type
        sSQL = ""
        sSQL = sSQL & ""
        sSQL = sSQL & ""
        sSQL = sSQL & ""
        sSQL = sSQL & ""
        sSQL = sSQL & ""
        sSQL = sSQL & ""


        ' The Oracle path writes a fresh random number into the shared CommonVariables.CommandID,
        ' appends it to the query, logs the plain query and then replaces it with its encrypted
        ' form; other database types send the query unchanged.
        If CommonVariables.DatabaseType = CommonVariables.defaultOracle Then
            CommonVariables.CommandID = Rnd()
            sSQL += "and `command_id`='" & CommonVariables.CommandID
            Logger.WriteLog(LogCategory.Information, "Cmdid()=" & sSQL)
            sSQL = CommonCryptoEngine.EncryptSql(sSQL, CommonVariables.DBConnStr)
            Logger.WriteLog(LogCategory.Information, "After ecryption of query(ImageNoFromProofView)=" & sSQL)
        End If


        arResult = ExecuteQuery(sSQL, CommonVariables.ApiUrl, CommonVariables.Cmd_URL, _
                                     CommonVariables.Database(0), sError, CommonVariables.DatabaseType)

        ' The code checks sError for failures from ExecuteQuery; on any message the method returns
        ' and the grid keeps what it showed before.
        If sError <> "" Then
            ShowErrorMessage(New Exception(sError), Me)
            Exit Sub
        End If


        ' A missing or empty result leaves the grid's data source and column setup untouched.
        If (Not arResult Is Nothing) Then
            If (arResult.Rows.Count > 0) Then
                grConSMSType.DataSource = arResult.DefaultView

                SetDefaultGrid(grvwSMSType)

                With grvwSMSType
                    ' The grid is editable, but MST_ID is hidden and MST_DESC is read-only, so of
                    ' the columns set here only the check box can be changed.
                    .OptionsBehavior.Editable = True
                    .OptionsView.ColumnAutoWidth = False
                    .Columns("MST_ID").Visible = False
                    .Columns("MST_DESC").Caption = "SMS Type"
                    .Columns("MST_DESC").OptionsColumn.ReadOnly = True
                    .Columns("MST_SELECT").ColumnEdit = rpiSelect
                    .Columns("MST_SELECT").Width = 120
                    .Columns("MST_DESC").Width = 400

                End With

            End If
        End If


    End Sub


    ''' <summary>
    ''' Failures here are caught and shown to the user.
    ''' </summary>
    Private Sub LoadData_Message()
        ' Unlike the SMS type loader, this method does not check sError, so a failure shows only
        ' if it throws, for example when a Nothing result reaches the Rows.Count check.
        Try

            Dim sError As String = ""
            Dim arResult As New DataTable
            Dim sSQL As String = ""

            ' SQL statement finds the records of message templates
            sSQL = ""

            sSQL = sSQL & ""
            sSQL = sSQL & ""
            sSQL = sSQL & ""
            sSQL = sSQL & ""
            sSQL = sSQL & ""
            sSQL = sSQL & ""

            If CommonVariables.DatabaseType = CommonVariables.defaultOracle Then
                CommonVariables.CommandID = Rnd()
                sSQL += "and `command_id`='" & CommonVariables.CommandID
                Logger.WriteLog(LogCategory.Information, "Cmdid()=" & sSQL)
                sSQL = CommonCryptoEngine.EncryptSql(sSQL, CommonVariables.DBConnStr)
                Logger.WriteLog(LogCategory.Information, "After ecryption of query(ImageNoFromProofView)=" & sSQL)
            End If

            arResult = ExecuteQuery(sSQL, CommonVariables.ApiUrl, CommonVariables.Cmd_URL, _
                             CommonVariables.Database(0), sError, CommonVariables.DatabaseType)


            If (arResult.Rows.Count > 0) Then
                grConMessage.DataSource = arResult.DefaultView

                SetDefaultGrid(grvwMessage)

                With grvwMessage
                    .OptionsBehavior.Editable = True
                    .OptionsView.ColumnAutoWidth = False
                    .Columns("MST_ID").Visible = False
                    .Columns("MSG_MST_ID").Visible = False
                    .Columns("MSG_DEFAULT_TEMPLATE").ColumnEdit = rpiDefault
                    .Columns("MSG_DESC").Width = 200
                    .Columns("MSG_DEFAULT_TEMPLATE").Width = 200
                    .Columns("MSG_DESC").OptionsColumn.ReadOnly = True
                    .Columns("MSG_DEFAULT_TEMPLATE").OptionsColumn.ReadOnly = True

                End With

            End If

        Catch ex As Exception
            ' Column settings applied before a failing line, such as one with a missing column
            ' name, stay in place.
            ShowErrorMessage(ex, Me)
        End Try

    End Sub

End Class
