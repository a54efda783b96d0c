' Fills three DevExpress lookup editors the first time each gets a window handle, loading active
' rows from code tables as a display text and a value column. Each handler builds its SQL. When
' clsGridClickFlag.gGridFlag is "0", it stores a new random key in the shared gRndKey, appends the
' key as a trailing SQL comment and encrypts the query. It then passes the query, the flag and the
' shared connection and login values to clsGeneric.fnGetDataSet. Errors go to
' clsGridClickFlag.HandleError. Option Compare Text makes string comparisons here, such as the
' flag test, ignore case.
Option Compare Text

Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls
Imports CCMService.Common
Imports System.ComponentModel

Partial Public Class UsrCDSLDetailsMod
    Inherits XtraUserControl

#Region "GRID DOUBLE CLICK CDSL"
#Region "LOOKUP W.R.T Grid Views"
    ''' <summary>
    ''' Members are reached late-bound through With sender, so the sending editor must expose
    ''' Properties at runtime or the call throws into the Catch.
    ''' </summary>
    Private Sub lecdslmodeofoperation_HandleCreated(sender As Object, e As EventArgs) Handles lecdslmodeofoperation.HandleCreated
        Dim strQry As String = ""
        Dim strErr As String = ""
        Try
            With sender
                ' A control's handle can be recreated, which raises HandleCreated again, so this
                ' check keeps the columns from being added twice to a filled editor.
                If .Properties.DataSource Is Nothing Then
                    ' The || operator joins description and code, so a description "Single" with
                    ' code "S" shows as "Single-S" in TXT, while MODE_OF_OP_ID is the stored
                    ' value.
                    strQry &= "SELECT MODE_OF_OP_DESC || '-' || MODE_OF_OP_CD TXT, MODE_OF_OP_ID FROM TAL_MODE_OF_OPERATION " &
                              " WHERE FLAG_ACTIVE = '1'  " &
                              " ORDER BY MODE_OF_OP_DESC DESC "
                    If clsGridClickFlag.gGridFlag = "0" Then
                        ' Rnd returns a Single in [0,1), so the key is its string form, and each
                        ' call overwrites the shared gRndKey.
                        clsGridClickFlag.gRndKey = CStr(Rnd())
                        ' The " --" prefix turns the key into an SQL line comment, so it changes
                        ' the text that gets encrypted without changing the rows returned.
                        strQry = strQry & " --" & clsGridClickFlag.gRndKey
                        Logger.WriteLog(LogCategory.DEBUG, "Encrypt calling" & strQry)
                        ' Encryption runs after the key is appended, so the cipher text covers the
                        ' query and the key together.
                        strQry = CommonCryptoEngine.EncryptSql(strQry, "CCMGrid")
                        Logger.WriteLog(LogCategory.DEBUG, "After Encrypt :: " & strQry)
                    End If
                    ' gLoginInfo(0) needs the login array to hold at least one element, or the
                    ' lookup fails into HandleError.
                    .Properties.DataSource = clsGeneric.fnGetDataSet(strQry, clsGridClickFlag.gConnStr, clsGridClickFlag.gDbUser, clsGridClickFlag.gLoginInfo(0), strErr, clsGridClickFlag.gGridFlag).DefaultView
                    .Properties.Columns.Add(New LookUpColumnInfo("MODE_OF_OP_ID", 2, "ID"))
                    .Properties.Columns.Add(New LookUpColumnInfo("TXT", 20, "MODE OF OPERATION"))
                    .Properties.ValueMember = "MODE_OF_OP_ID"
                    .Properties.DisplayMember = "TXT"
                    .Properties.ShowClearButton = False
                    .Properties.SearchMode = SearchMode.AutoComplete
                    ' Index 0 is the first column added, MODE_OF_OP_ID, so only the text column
                    ' stays visible in the dropdown.
                    .Properties.Columns(0).Visible = False
                End If
            End With
        Catch ex As Exception
            clsGridClickFlag.HandleError(ex, Nothing)
        End Try
    End Sub

    Private Sub lepmstitle_HandleCreated(sender As Object, e As EventArgs) Handles lepmstitle.HandleCreated
        Dim strQry As String = ""
        Dim strErr As String = ""
        Try
            With sender
                If .Properties.DataSource Is Nothing Then
                    strQry &= "SELECT TITLE TXT,TITLE_ID FROM PMS_PMSTITLE" &
                              " WHERE FLAG_ACTIVE = '1'  "
                    strQry &= " ORDER BY TITLE DESC "
                    If clsGridClickFlag.gGridFlag = "0" Then
                        clsGridClickFlag.gRndKey = CStr(Rnd())
                        strQry = strQry & " --" & clsGridClickFlag.gRndKey
                        Logger.WriteLog(LogCategory.DEBUG, "Encrypt calling" & strQry)
                        strQry = CommonCryptoEngine.EncryptSql(strQry, "CCMGrid")
                        Logger.WriteLog(LogCategory.DEBUG, "After Encrypt :: " & strQry)
                    End If
                    .Properties.DataSource = clsGeneric.fnGetDataSet(strQry, clsGridClickFlag.gConnStr, clsGridClickFlag.gDbUser, clsGridClickFlag.gLoginInfo(0), strErr, clsGridClickFlag.gGridFlag).DefaultView
                    .Properties.Columns.Add(New LookUpColumnInfo("TXT", 10, "TITLE"))
                    .Properties.DisplayMember = "TXT"
                    ' Display and value are both the title text, so the editor's value is the
                    ' title string, not TITLE_ID.
                    .Properties.ValueMember = "TXT"
                    ' With the text editor hidden, users can only pick from the list and cannot
                    ' type a value.
                    .Properties.TextEditStyle = TextEditStyles.HideTextEditor
                    .Properties.ShowClearButton = False
                    .Properties.SearchMode = SearchMode.AutoComplete
                End If
            End With
        Catch ex As Exception
            clsGridClickFlag.HandleError(ex, Nothing)
        End Try
    End Sub

    Private Sub lecdslcommupfreference_HandleCreated(sender As Object, e As EventArgs) Handles lecdslcommupfreference.HandleCreated
        Dim strQry As String = ""
        Dim strErr As String = ""
        Try
            ' In this handler the query and its encryption are built before the DataSource check,
            ' so gRndKey is replaced on every handle creation, even when the editor is already
            ' filled.
            strQry = "SELECT COMM_UPD_PREF_DESC TXT, COMM_UPD_PREF_CD FROM TAL_COMM_UPDATE_PREF_CD"
            strQry &= " WHERE FLAG_ACTIVE = '1'  " &
                      " ORDER BY COMM_UPD_PREF_DESC DESC "
            ' Here the key and encryption apply when the flag is "0", as in the other lookups.
            If clsGridClickFlag.gGridFlag = "0" Then
                clsGridClickFlag.gRndKey = CStr(Rnd())
                strQry = strQry & " --" & clsGridClickFlag.gRndKey
                Logger.WriteLog(LogCategory.DEBUG, "Encrypt calling" & strQry)
                strQry = CommonCryptoEngine.EncryptSql(strQry, "CCMGrid")
            End If
            With sender
                If .Properties.DataSource Is Nothing Then
                .Properties.DataSource = clsGeneric.fnGetDataSet(strQry, clsGridClickFlag.gConnStr, clsGridClickFlag.gDbUser, clsGridClickFlag.gLoginInfo(0), strErr, clsGridClickFlag.gGridFlag).DefaultView
                .Properties.Columns.Add(New LookUpColumnInfo("TXT", 10, "TXT"))
                .Properties.DisplayMember = "TXT"
                ' The editor stores COMM_UPD_PREF_CD while it shows the description.
                .Properties.ValueMember = "COMM_UPD_PREF_CD"
                .Properties.TextEditStyle = TextEditStyles.HideTextEditor
                .Properties.ShowClearButton = False
                .Properties.SearchMode = SearchMode.AutoComplete
                End If
            End With
        Catch ex As Exception
            clsGridClickFlag.HandleError(ex, Nothing)
        End Try
    End Sub
#End Region

#End Region
#Region "HOLDER TAB W.R.T. Grid Views"
#Region "HOLDER-PAN verification Code"

    Private Sub lehcdslpanverificationcode_Validating(sender As Object, e As CancelEventArgs) Handles leshcdslpanverificationcode.Validating, lethcdslpanverificationcode.Validating, lefhcdslpanverificationcode.Validating
    End Sub

#End Region
#End Region
End Class
