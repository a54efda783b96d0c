' Fills six DevExpress lookup editors with reference lists the first time each editor's window
' handle is created. Each handler builds one SQL query over a single table and keeps only active
' rows, where a null IsActive counts as active. Five of the six put a blank row first through
' UNION ALL with DUAL, so the user can pick an empty value. When cls.DBQType is 1, the query gets
' a random suffix and is logged, then encrypted, before ws.GetDataSetNoDecrypt runs it; the
' returned DataSet's DefaultView becomes the editor's data source. Errors go to cls.WriteException
' and leave the editor unbound.
Imports CCMService.Authentication
Imports CCMService.Entity
Imports CCMService.Common
Imports System.ServiceModel
Imports DevExpress.XtraEditors

Partial Public Class UsrLDDetails
    Inherits DevExpress.XtraEditors.XtraUserControl

    ''' <summary>
    ''' Loads the NBFC financial pickup list. HandleCreated can fire again if the handle is
    ''' recreated, so the DataSource test below makes the fill run only once.
    ''' </summary>
    Private Sub leldNBFCfinancialpickup_HandleCreated(ByVal sender As Object, ByVal e As System.EventArgs) Handles leldNBFCfinancialpickup.HandleCreated
        Dim Sql As String = String.Empty
        Dim ServerMessage As String = String.Empty
        Try
            With leldNBFCfinancialpickup
                ' Without this guard, each new handle would query again and call Columns.Add
                ' again, which would stack duplicate popup columns.
                If .Properties.DataSource Is Nothing Then
                    ' The blank row uses the same column aliases as the table rows, because UNION
                    ' ALL matches columns by position and the aliases become the DataTable column
                    ' names bound below.
                    Sql += "select '' NBFCFINANCIALPICKUPID, '' NBFCFINANCIALPICKUP FROM DUAL UNION ALL"
                    ' The ORDER BY sits inside the derived table, so it sorts only the table rows
                    ' and not the blank row.
                    Sql += " select NBFCFINANCIALPICKUPID, NBFCFINANCIALPICKUP FROM (SELECT NBFCFINANCIALPICKUPID, NBFCLIFCFINANCIALPICKUP.NBFCFINANCIALPICKUP FROM NBFCLIFCFINANCIALPICKUP where nvl(IsActive,'true')='true' order by NBFCFINANCIALPICKUPID)"

                    ' With DBQType 1 the query text is changed and encrypted; with any other value
                    ' it is sent as plain SQL.
                    If cls.DBQType = 1 Then
                        ' Rnd() returns a Single in [0,1), so the suffix is text such as
                        ' "0.7055475". cls.key is shared, and each handler overwrites it.
                        cls.key = CStr(Rnd())
                        Sql &= " and " & cls.key
                        ' The log gets the readable query with its suffix, because it is written
                        ' before EncryptSql replaces Sql.
                        Logger.WriteLog(LogCategory.I, "HandleCreated:: Sql=" & Sql)
                        Sql = CommonCryptoEngine.EncryptSql(Sql, "SQL_ENCRYPTION_KEY")
                    End If

                    ' If this call throws, the catch runs before DataSource is set. DataSource
                    ' then stays Nothing, so the next handle creation tries the whole fill again.
                    .Properties.DataSource = ws.GetDataSetNoDecrypt(Sql, cls.UserID, cls.Randomkey, cls.SysCode(0), ServerMessage, cls.DBQType).DefaultView
                    ' The arguments are field name, width and caption. Only the name column
                    ' appears in the popup, even though the ID is fetched too.
                    .Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("NBFCFINANCIALPICKUP", 10, "NBFC / LI/FC Financial Pick up"))
                    .Properties.DisplayMember = "NBFCFINANCIALPICKUP"
                    ' DisplayMember and ValueMember both use the name column, so EditValue holds
                    ' the text and not the ID. Code that reads or sets this editor must use names.
                    .Properties.ValueMember = "NBFCFINANCIALPICKUP"
                    .Properties.ShowPopupShadow = False
                    ' AutoComplete completes the typed text from the list entries.
                    .Properties.SearchMode = DevExpress.XtraEditors.Controls.SearchMode.AutoComplete
                End If
            End With
        Catch ex As Exception
            ' The exception is logged and not rethrown, so the control simply shows an empty list.
            cls.WriteException(ex, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' Same fill pattern for authentication client statuses, with the rows limited by MODULEID. It
    ''' is Friend, so other code in the assembly can call it directly; the DataSource guard keeps
    ''' repeat calls harmless.
    ''' </summary>
    Friend Sub leldatuthoclientstatus_HandleCreated(ByVal sender As Object, ByVal e As System.EventArgs) Handles leldatuthoclientstatus.HandleCreated
        Dim Sql As String = String.Empty
        Dim ServerMessage As String = String.Empty
        Try
            With leldatuthoclientstatus
                If .Properties.DataSource Is Nothing Then
                    ' There is no ORDER BY, so the status rows come back in whatever order the
                    ' database returns them.
                    Sql += "SELECT '' AUTHOCLIENTSTATUSID,'' AUTHOCLIENTSTATUS FROM DUAL UNION ALL SELECT AUTHOCLIENTSTATUSID,AUTHOCLIENTSTATUS FROM (SELECT AUTHOCLIENTSTATUSID,AUTHOCLIENTSTATUS FROM AUTHENTICATIONCLIENTSTATUS where nvl(IsActive,'true')='true' AND MODULEID=5)"

                    If cls.DBQType = 1 Then
                        cls.key = CStr(Rnd())
                        Sql &= " and " & cls.key
                        Logger.WriteLog(LogCategory.I, "HandleCreated:: Sql=" & Sql)
                        Sql = CommonCryptoEngine.EncryptSql(Sql, "SQL_ENCRYPTION_KEY")
                    End If

                    .Properties.DataSource = ws.GetDataSetNoDecrypt(Sql, cls.UserID, cls.Randomkey, cls.SysCode(0), ServerMessage, cls.DBQType).DefaultView
                    .Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("AUTHOCLIENTSTATUS", 15, "AUTHO Client Status"))
                    .Properties.DisplayMember = "AUTHOCLIENTSTATUS"
                    .Properties.ValueMember = "AUTHOCLIENTSTATUS"
                    .Properties.ShowPopupShadow = False
                    .Properties.SearchMode = DevExpress.XtraEditors.Controls.SearchMode.AutoComplete
                End If
            End With
        Catch ex As Exception
            cls.WriteException(ex, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' Same pattern for bill delivery options. The query is built in pieces, and the spaces at the
    ''' start of the fragments keep the keywords apart.
    ''' </summary>
    Private Sub lebilldelivery_HandleCreated(ByVal sender As Object, ByVal e As System.EventArgs) Handles lebilldelivery.HandleCreated
        Dim Sql As String = String.Empty
        Dim ServerMessage As String = String.Empty

        Try
            With Me.lebilldelivery
                If .Properties.DataSource Is Nothing Then
                    Sql += "SELECT '' BILLDELIVERYID,'' BILLDELIVERY FROM DUAL"
                    Sql += " UNION ALL"
                    Sql += " SELECT BILLDELIVERYID,BILLDELIVERY FROM "
                    Sql += "(SELECT BILLDELIVERYID,BILLDELIVERY"
                    Sql += " FROM BILLDELIVERY"
                    ' Here the closing parenthesis ends the derived table directly, with no ORDER
                    ' BY, so the rows are unsorted.
                    Sql += " where nvl(IsActive,'true')='true')"

                    If cls.DBQType = 1 Then
                        cls.key = CStr(Rnd())
                        Sql &= " and " & cls.key
                        Logger.WriteLog(LogCategory.I, "HandleCreated:: Sql=" & Sql)
                        Sql = CommonCryptoEngine.EncryptSql(Sql, "SQL_ENCRYPTION_KEY")
                    End If

                    .Properties.DataSource = ws.GetDataSetNoDecrypt(Sql, cls.UserID, cls.Randomkey, cls.SysCode(0), ServerMessage, cls.DBQType).DefaultView
                    .Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("BILLDELIVERY", 10, "Bill Delivery"))
                    .Properties.DisplayMember = "BILLDELIVERY"
                    .Properties.ValueMember = "BILLDELIVERY"
                    .Properties.ShowPopupShadow = False
                    .Properties.SearchMode = DevExpress.XtraEditors.Controls.SearchMode.AutoComplete
                End If
            End With
        Catch ex As System.Exception
            cls.WriteException(ex, Nothing)
        End Try
    End Sub


    ''' <summary>
    ''' Same pattern for contract delivery options, sorted by ID inside the derived table.
    ''' </summary>
    Private Sub lecontractdelivery_HandleCreated(ByVal sender As Object, ByVal e As System.EventArgs) Handles lecontractdelivery.HandleCreated
        Dim Sql As String = String.Empty
        Dim ServerMessage As String = String.Empty
        Try
            With lecontractdelivery
                If .Properties.DataSource Is Nothing Then
                    Sql += "SELECT '' CONTRACTDELIVERYID,'' CONTRACTDELIVERY FROM DUAL"
                    Sql += " UNION ALL"
                    Sql += " SELECT CONTRACTDELIVERYID,CONTRACTDELIVERY FROM "
                    Sql += "(SELECT CONTRACTDELIVERYID,CONTRACTDELIVERY "
                    Sql += "FROM contractdelivery where nvl(IsActive,'true')='true'"
                    Sql += " order by CONTRACTDELIVERYID )"

                    If cls.DBQType = 1 Then
                        cls.key = CStr(Rnd())
                        Sql &= " and " & cls.key
                        Logger.WriteLog(LogCategory.I, "HandleCreated:: Sql=" & Sql)
                        Sql = CommonCryptoEngine.EncryptSql(Sql, "SQL_ENCRYPTION_KEY")
                    End If

                    .Properties.DataSource = ws.GetDataSetNoDecrypt(Sql, cls.UserID, cls.Randomkey, cls.SysCode(0), ServerMessage, cls.DBQType).DefaultView
                    .Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("CONTRACTDELIVERY", 10, "Contract Delivery"))
                    .Properties.DisplayMember = "CONTRACTDELIVERY"
                    .Properties.ValueMember = "CONTRACTDELIVERY"
                    .Properties.ShowPopupShadow = False
                    .Properties.SearchMode = DevExpress.XtraEditors.Controls.SearchMode.AutoComplete
                End If
            End With
        Catch ex As Exception
            cls.WriteException(ex, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' The Handles clause, not the method name, decides which control is filled; here it is
    ''' leldnonindividualclstate.
    ''' </summary>
    Private Sub leldnonindividualcltype_HandleCreated(ByVal sender As Object, ByVal e As System.EventArgs) Handles leldnonindividualclstate.HandleCreated
        Dim Sql As String = String.Empty
        Dim ServerMessage As String = String.Empty
        Try
            With leldnonindividualclstate
                If .Properties.DataSource Is Nothing Then
                    ' This list has no blank first row, so the editor offers only real states. ID
                    ' 38 is left out of the list.
                    Sql += "SELECT CUSTOMERSTATEID,STATENAME FROM CUSTOMERSTATE where nvl(IsActive,'true')='true' AND CUSTOMERSTATEID Not in(38)"
                    ' This ORDER BY applies to the whole query because no UNION is involved.
                    Sql += " order by CUSTOMERSTATEID"

                    If cls.DBQType = 1 Then
                        cls.key = CStr(Rnd())
                        Sql &= " and " & cls.key
                        Logger.WriteLog(LogCategory.I, "HandleCreated:: Sql=" & Sql)
                        Sql = CommonCryptoEngine.EncryptSql(Sql, "SQL_ENCRYPTION_KEY")
                    End If


                    .Properties.DataSource = ws.GetDataSetNoDecrypt(Sql, cls.UserID, cls.Randomkey, cls.SysCode(0), ServerMessage, cls.DBQType).DefaultView
                    ' The state column is wider (25) than the other lists' columns (10 or 15).
                    .Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("STATENAME", 25, "State"))
                    .Properties.DisplayMember = "STATENAME"
                    .Properties.ValueMember = "STATENAME"
                    .Properties.ShowPopupShadow = False
                    .Properties.SearchMode = DevExpress.XtraEditors.Controls.SearchMode.AutoComplete
                End If
            End With
        Catch ex As Exception
            cls.WriteException(ex, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' Same pattern for priority grades, with a fixed set of IDs excluded from the list.
    ''' </summary>
    Private Sub leldprioritygrade_HandleCreated(ByVal sender As Object, ByVal e As System.EventArgs) Handles leldprioritygrade.HandleCreated
        Dim Sql As String = String.Empty
        Dim ServerMessage As String = String.Empty
        Try
            With leldprioritygrade
                If .Properties.DataSource Is Nothing Then
                    Sql += "select '' PRIORITYGRADEID,"
                    Sql += "'' PRIORITYGRADE FROM DUAL"
                    Sql += " UNION ALL"
                    Sql += " SELECT PRIORITYGRADEID,PRIORITYGRADE FROM "
                    Sql += "(Select PRIORITYGRADEID,PRIORITYGRADE "
                    Sql += "FROM PRIORITYGRADE where nvl(IsActive,'true')='true' "
                    ' The IN list is built one ID per line. A value that repeats in NOT IN does
                    ' not change which rows are excluded.
                    Sql += "AND PRIORITYGRADEID NOT IN("
                    Sql += "5,"
                    Sql += "5,"
                    Sql += "6,"
                    Sql += "7,"
                    Sql += "10,"
                    Sql += "13,"
                    Sql += "14,"
                    Sql += "15,"
                    Sql += "16,"
                    Sql += "18,"
                    Sql += "19,"
                    Sql += "21,"
                    Sql += "22,"
                    Sql += "24,"
                    Sql += "26,"
                    Sql += "27)"
                    ' The ORDER BY and the closing parenthesis finish the derived table that
                    ' follows the blank DUAL row.
                    Sql += " order by PRIORITYGRADEID)"

                    If cls.DBQType = 1 Then
                        cls.key = CStr(Rnd())
                        Sql &= " and " & cls.key
                        Logger.WriteLog(LogCategory.I, "HandleCreated:: Sql=" & Sql)
                        Sql = CommonCryptoEngine.EncryptSql(Sql, "SQL_ENCRYPTION_KEY")
                    End If

                    ' The view is bound only after the query succeeds. The column setup after it
                    ' therefore runs only once the data is in place.
                    .Properties.DataSource = ws.GetDataSetNoDecrypt(Sql, cls.UserID, cls.Randomkey, cls.SysCode(0), ServerMessage, cls.DBQType).DefaultView
                    .Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("PRIORITYGRADE", 10, "Priority Grade"))
                    .Properties.DisplayMember = "PRIORITYGRADE"
                    .Properties.ValueMember = "PRIORITYGRADE"
                    .Properties.ShowPopupShadow = False
                    .Properties.SearchMode = DevExpress.XtraEditors.Controls.SearchMode.AutoComplete
                End If
            End With
        Catch ex As Exception
            cls.WriteException(ex, Nothing)
        End Try
    End Sub

End Class
