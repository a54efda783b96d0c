' Fills six DevExpress lookup editors on UsrLDDetails from the database, once per editor, when its
' window handle is first created. Each handler builds a fixed SQL query. When the session's
' application ID is 1, it appends a random tracking number as an SQL comment, logs the query and
' encrypts it. The query then goes to SqlHelper.ExecuteLookupTable with the session's UID,
' connection string and first database name, and the returned table's default view becomes the
' editor's data source. All handlers share MySession state and publish exceptions rather than
' raising them, and Option Compare Text makes comparisons such as the "True" checks
' case-insensitive.
Option Compare Text

Imports System.Data.OleDb
Imports CCMService
Imports CCMService.Common
Imports System.Math
Imports Oracle.ManagedDataAccess.Client

Partial Public Class UsrLDDetails
    Inherits DevExpress.XtraEditors.XtraUserControl

    ''' <summary>
    ''' HandleCreated can fire again if the control's handle is recreated, so the DataSource check
    ''' below is what keeps the query to a single run once a view is bound.
    ''' </summary>
    Private Sub lelddematstatusquo_HandleCreated(ByVal sender As Object, ByVal e As System.EventArgs) Handles lelddematstatusquo.HandleCreated
        Dim strSQLQuery As String = String.Empty
        Dim strErrorMessage As String = String.Empty

        Try
            With Me.lelddematstatusquo
                ' Loads only while nothing is bound, so a recreated handle keeps the list already
                ' loaded instead of querying again.
                If .Properties.DataSource Is Nothing Then
                    ' The filters pin both the status type and one status ID, so the list holds
                    ' only rows matching that single pair, sorted by status_order.
                    strSQLQuery = strSQLQuery & "select D.Status_ID, D.Status_Description from status D"
                    strSQLQuery = strSQLQuery & " where D.status_type = 77"
                    strSQLQuery = strSQLQuery & " and D.status_id = 2043"

                    strSQLQuery = strSQLQuery & " order by D.status_order"

                    '---------------------------------------------------
                    '20080909 - scrambling of SQL query
                    '---------------------------------------------------
                    If MySession.GlobalApplicationID = 1 Then
                        ' Rnd returns a Single from 0 up to but not including 1, e.g. 0.7055475.
                        ' It is stored in the shared MySession.GlobalTrackingNo, so each load
                        ' overwrites the previous value.
                        MySession.GlobalTrackingNo = Rnd()
                        ' The leading " --" turns the number into an SQL line comment, so "...
                        ' order by D.status_order --0.7055475" returns the same rows as the query
                        ' without it.
                        strSQLQuery = strSQLQuery & " --" & MySession.GlobalTrackingNo
                        ' Logging happens before encryption, so the log keeps the readable query
                        ' together with its tracking number.
                        Logger.WriteLog(LogCategory.Information, "SQL:UsrLDDetails:IN" & strSQLQuery)
                        ' Only this branch encrypts; for any other application ID the plain query
                        ' text is passed to ExecuteLookupTable.
                        strSQLQuery = CommonCryptoEngine.EncryptSql(strSQLQuery, "CCMDLL")
                    End If
                    '---------------------------------------------------
                    .Properties.DataSource = SqlHelper.ExecuteLookupTable(strSQLQuery, MySession.GlobalApplicationUID, MySession.GlobalConnectionString, MySession.GlobalDatabaseNames(0), strErrorMessage, MySession.GlobalApplicationID).DefaultView
                    ' The column (field Status_Description, width 10, caption Description) is
                    ' added only when the editor has no columns, so columns defined beforehand are
                    ' kept as they are.
                    If .Properties.Columns.Count = 0 Then .Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("Status_Description", 10, "Description"))
                    ' Display and value are both the description, so EditValue holds the
                    ' description text rather than Status_ID.
                    .Properties.DisplayMember = "Status_Description"
                    .Properties.ValueMember = "Status_Description"
                    .Properties.ShowPopupShadow = False
                    ' AutoComplete fills in the rest of a matching list entry as the user types.
                    .Properties.SearchMode = DevExpress.XtraEditors.Controls.SearchMode.AutoComplete
                End If
            End With
        Catch ex As Exception
            ' The exception is published, not rethrown, so loading the form continues. If the
            ' failure came before DataSource was assigned, the property stays Nothing and the next
            ' handle creation tries again.
            MySession.PublishException(ex, Nothing)
        Finally
        End Try
    End Sub

    ''' <summary>
    ''' Declared Friend, so code elsewhere in the assembly can call it directly as well as through
    ''' the HandleCreated event.
    ''' </summary>
    Friend Sub leldinternetsoftwareprovider_HandleCreated(ByVal sender As Object, ByVal e As System.EventArgs) Handles leldinternetsoftwareprovider.HandleCreated
        Dim strSQLQuery As String = String.Empty
        Dim strErrorMessage As String = String.Empty

        Try
            With Me.leldinternetsoftwareprovider
                If .Properties.DataSource Is Nothing Then

                    If MySession.GlobalEntitySpecID(16) = "True" Then strSQLQuery = strSQLQuery & "select D.Status_ID, D.Status_Description, case when D.Status_ID = (select Status_ID_from from Status_Mapping where status_Type_from_= 505 and status_type_to_= 707 and Status_ID_to = (select I.ld_internet_sub_provider from ld_internet_details I where I.ld_cgad_id = and ROWNUM = 1)) then 1 else 0 end as [Default] from status D" & vbCrLf

                    ' Every row gets a [Default] column fixed at 0 next to the ID and description,
                    ' and the rows are limited by fixed type, source and mapped-to values.
                    strSQLQuery = strSQLQuery & "select D.Status_ID, D.Status_Description, 0 as [Default] from status D" & vbCrLf
                    strSQLQuery = strSQLQuery & " where D.status_type = 707" & vbCrLf
                    strSQLQuery = strSQLQuery & " and D.Status_From_ = 505" & vbCrLf
                    strSQLQuery = strSQLQuery & " and D.Status_Mapped_To = 2043" & vbCrLf
                    strSQLQuery = strSQLQuery & ""
                    strSQLQuery = strSQLQuery & ""
                    strSQLQuery = strSQLQuery & ""
                    strSQLQuery = strSQLQuery & ""
                    strSQLQuery = strSQLQuery & ""
                    strSQLQuery = strSQLQuery & ""
                    strSQLQuery = strSQLQuery & ""
                    strSQLQuery = strSQLQuery & ""
                    strSQLQuery = strSQLQuery & ""
                    strSQLQuery = strSQLQuery & ""
                    strSQLQuery = strSQLQuery & ""
                    strSQLQuery = strSQLQuery & ""
                    strSQLQuery = strSQLQuery & ""

                    ' Each fragment ends with vbCrLf, so the tracking comment appended later
                    ' starts on its own line after the ORDER BY and cannot hide any filter.
                    strSQLQuery = strSQLQuery & " order by D.status_order" & vbCrLf

                    If MySession.GlobalEntitySpecID(16) = "True" Then strSQLQuery = strSQLQuery & ""

                    '---------------------------------------------------
                    '20080909 - scrambling of SQL query
                    '---------------------------------------------------
                    If MySession.GlobalApplicationID = 1 Then
                        MySession.GlobalTrackingNo = Rnd()
                        strSQLQuery = strSQLQuery & " --" & MySession.GlobalTrackingNo
                        Logger.WriteLog(LogCategory.Information, "SQL:UsrLDDetails:IN" & strSQLQuery)
                        strSQLQuery = CommonCryptoEngine.EncryptSql(strSQLQuery, "CCMDLL")
                    End If
                    '---------------------------------------------------
                    .Properties.DataSource = SqlHelper.ExecuteLookupTable(strSQLQuery, MySession.GlobalApplicationUID, MySession.GlobalConnectionString, MySession.GlobalDatabaseNames(0), strErrorMessage, MySession.GlobalApplicationID).DefaultView
                    ' Caption Description, width 10. Unlike the first lookup, this add has no
                    ' column-count check.
                    .Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("Status_Description", 10, "Description"))
                    .Properties.DisplayMember = "Status_Description"
                    ' Value member is Status_ID, so EditValue holds the numeric ID while the text
                    ' box and popup show the description. No other lookup in this class does this.
                    .Properties.ValueMember = "Status_ID"
                    .Properties.ShowPopupShadow = False
                    .Properties.SearchMode = DevExpress.XtraEditors.Controls.SearchMode.AutoComplete
                End If
            End With
        Catch ex As Exception
            ' The error is published and swallowed, the same as in the other handlers.
            MySession.PublishException(ex, Nothing)
        Finally
        End Try
    End Sub

    ''' <summary>
    ''' Loads client categories as plain text values for lelduccclientcategory.
    ''' </summary>
    Private Sub lelduccclientcategory_HandleCreated(ByVal sender As Object, ByVal e As System.EventArgs) Handles lelduccclientcategory.HandleCreated
        Dim strSQLQuery As String = String.Empty
        Dim strErrorMessage As String = String.Empty

        Try
            With Me.lelduccclientcategory
                If .Properties.DataSource Is Nothing Then
                    ' DISTINCT collapses repeated descriptions so each text appears once, which
                    ' matters because the description is also the stored value.
                    strSQLQuery = strSQLQuery & "select distinct D.Status_Description from status D" & vbCrLf
                    ' Rows with status_order of 1000 or more are left out, and the rest are sorted
                    ' alphabetically, e.g. order 999 is kept and 1000 is dropped.
                    strSQLQuery = strSQLQuery & " where D.status_type = 448" & vbCrLf & " and D.status_order < 1000 order by status_description" & vbCrLf
                    '---------------------------------------------------
                    '20080909 - scrambling of SQL query
                    '---------------------------------------------------
                    If MySession.GlobalApplicationID = 1 Then
                        MySession.GlobalTrackingNo = Rnd()
                        strSQLQuery = strSQLQuery & " --" & MySession.GlobalTrackingNo
                        Logger.WriteLog(LogCategory.Information, "SQL:UsrLDDetails:IN" & strSQLQuery)
                        strSQLQuery = CommonCryptoEngine.EncryptSql(strSQLQuery, "CCMDLL")
                    End If
                    '---------------------------------------------------
                    .Properties.DataSource = SqlHelper.ExecuteLookupTable(strSQLQuery, MySession.GlobalApplicationUID, MySession.GlobalConnectionString, MySession.GlobalDatabaseNames(0), strErrorMessage, MySession.GlobalApplicationID).DefaultView
                    .Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("Status_Description", 10, "Description"))
                    .Properties.DisplayMember = "Status_Description"
                    ' The stored value is the description text, so matching an existing record
                    ' depends on the exact text. Option Compare Text covers letter case only in
                    ' comparisons made in VB code.
                    .Properties.ValueMember = "Status_Description"
                    .Properties.ShowPopupShadow = False
                    .Properties.SearchMode = DevExpress.XtraEditors.Controls.SearchMode.AutoComplete
                End If
            End With
        Catch ex As Exception
            MySession.PublishException(ex, Nothing)
        Finally
        End Try
    End Sub

    ''' <summary>
    ''' Loads the provider list for leldstpprovider using fixed type, source and mapped-to filters.
    ''' </summary>
    Private Sub leldstpprovider_HandleCreated(ByVal sender As Object, ByVal e As System.EventArgs) Handles leldstpprovider.HandleCreated
        Dim strSQLQuery As String = String.Empty
        Dim strErrorMessage As String = String.Empty

        Try
            With Me.leldstpprovider
                If .Properties.DataSource Is Nothing Then
                    strSQLQuery = strSQLQuery & "select D.Status_ID, D.Status_Description from status D" & vbCrLf
                    ' "!= 1000" removes only that exact order value, so 999 and 1001 both stay,
                    ' unlike the "< 1000" rule in the client-category list.
                    strSQLQuery = strSQLQuery & " where D.status_type = 3" & vbCrLf & " and D.status_order != 1000" & vbCrLf
                    strSQLQuery = strSQLQuery & " and D.Status_From_ = 43" & vbCrLf & " and D.Status_Mapped_To = 2056" & vbCrLf
                    ' "order by 2" sorts by the second selected column, Status_Description,
                    ' ascending.
                    strSQLQuery = strSQLQuery & " order by 2 asc" & vbCrLf

                    '---------------------------------------------------
                    '20080909 - scrambling of SQL query
                    '---------------------------------------------------
                    If MySession.GlobalApplicationID = 1 Then
                        MySession.GlobalTrackingNo = Rnd()
                        strSQLQuery = strSQLQuery & " --" & MySession.GlobalTrackingNo
                        Logger.WriteLog(LogCategory.Information, "SQL:UsrLDDetails:IN" & strSQLQuery)
                        strSQLQuery = CommonCryptoEngine.EncryptSql(strSQLQuery, "CCMDLL")
                    End If
                    '---------------------------------------------------
                    .Properties.DataSource = SqlHelper.ExecuteLookupTable(strSQLQuery, MySession.GlobalApplicationUID, MySession.GlobalConnectionString, MySession.GlobalDatabaseNames(0), strErrorMessage, MySession.GlobalApplicationID).DefaultView
                    ' Column width is 8 here instead of the 10 used by the other lookups.
                    .Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("Status_Description", 8, "Description"))
                    .Properties.DisplayMember = "Status_Description"
                    ' Value and display are both the description, so EditValue is text as in most
                    ' of these lookups.
                    .Properties.ValueMember = "Status_Description"
                    .Properties.ShowPopupShadow = False
                    .Properties.SearchMode = DevExpress.XtraEditors.Controls.SearchMode.AutoComplete
                End If
            End With
        Catch ex As Exception
            MySession.PublishException(ex, Nothing)
        Finally
        End Try
    End Sub

    ''' <summary>
    ''' Fills lejobbing1per from the VWJOBBING_PER_DETAILS view.
    ''' </summary>
    Private Sub lejobbing1per_HandleCreated(ByVal sender As Object, ByVal e As System.EventArgs) Handles lejobbing1per.HandleCreated
        Dim strSQLQuery As String = String.Empty
        Dim strErrorMessage As String = String.Empty

        Try
            With Me.lejobbing1per
                If .Properties.DataSource Is Nothing Then
                    ' The trailing space keeps "VWJOBBING_PER_DETAILS" and "order" apart, since
                    ' these fragments have no vbCrLf between them.
                    strSQLQuery = strSQLQuery & "select detlov, entity_id, ent_detlov from VWJOBBING_PER_DETAILS "
                    ' "order by 2" sorts on entity_id, which is selected but never shown or bound.
                    strSQLQuery = strSQLQuery & "order by 2 asc"

                    '---------------------------------------------------
                    '20080909 - scrambling of SQL query
                    '---------------------------------------------------
                    If MySession.GlobalApplicationID = 1 Then
                        MySession.GlobalTrackingNo = Rnd()
                        ' With no line break before it, the tracking comment lands on the same
                        ' line after "order by 2 asc" and runs to the end of the text, so the
                        ' ordering still applies.
                        strSQLQuery = strSQLQuery & " --" & MySession.GlobalTrackingNo
                        Logger.WriteLog(LogCategory.Information, "SQL:UsrLDDetails:IN" & strSQLQuery)
                        strSQLQuery = CommonCryptoEngine.EncryptSql(strSQLQuery, "CCMDLL")
                    End If
                    '---------------------------------------------------

                    .Properties.DataSource = SqlHelper.ExecuteLookupTable(strSQLQuery, MySession.GlobalApplicationUID, MySession.GlobalConnectionString, MySession.GlobalDatabaseNames(0), strErrorMessage, MySession.GlobalApplicationID).DefaultView
                    ' Only ent_detlov is used, serving as the field, caption, display member and
                    ' value member. The detlov column is fetched but not bound.
                    .Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("ent_detlov", 10, "ent_detlov"))
                    .Properties.DisplayMember = "ent_detlov"
                    .Properties.ValueMember = "ent_detlov"
                    .Properties.ShowPopupShadow = False
                    .Properties.SearchMode = DevExpress.XtraEditors.Controls.SearchMode.AutoComplete
                End If
            End With
        Catch ex As Exception
            ' The error is published without rethrowing, so the editor stays empty until a later
            ' handle creation succeeds.
            MySession.PublishException(ex, Nothing)
        Finally
        End Try
    End Sub

    ''' <summary>
    ''' Fills lejobbing3per from the VWJobbing_3Per_details view with a single text column.
    ''' </summary>
    Private Sub lejobbing3per_HandleCreated(ByVal sender As Object, ByVal e As System.EventArgs) Handles lejobbing3per.HandleCreated
        Dim strSQLQuery As String = String.Empty
        Dim strErrorMessage As String = String.Empty

        Try
            With Me.lejobbing3per
                If .Properties.DataSource Is Nothing Then
                    ' The trailing space separates the view name from "order", since no line break
                    ' joins these fragments.
                    strSQLQuery = strSQLQuery & "select detlov from VWJobbing_3Per_details "
                    ' "order by 1" sorts on detlov, the only selected column.
                    strSQLQuery = strSQLQuery & "order by 1 asc"

                    '---------------------------------------------------
                    '20080909 - scrambling of SQL query
                    '---------------------------------------------------
                    If MySession.GlobalApplicationID = 1 Then
                        MySession.GlobalTrackingNo = Rnd()
                        strSQLQuery = strSQLQuery & " --" & MySession.GlobalTrackingNo
                        Logger.WriteLog(LogCategory.Information, "SQL:UsrLDDetails:IN" & strSQLQuery)
                        strSQLQuery = CommonCryptoEngine.EncryptSql(strSQLQuery, "CCMDLL")
                    End If
                    '---------------------------------------------------
                    .Properties.DataSource = SqlHelper.ExecuteLookupTable(strSQLQuery, MySession.GlobalApplicationUID, MySession.GlobalConnectionString, MySession.GlobalDatabaseNames(0), strErrorMessage, MySession.GlobalApplicationID).DefaultView
                    ' detlov is the single column and also serves as display and value, so
                    ' EditValue is the detlov text itself.
                    .Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("detlov", 10, "detlov"))
                    .Properties.DisplayMember = "detlov"
                    .Properties.ValueMember = "detlov"
                    .Properties.ShowPopupShadow = False
                    .Properties.SearchMode = DevExpress.XtraEditors.Controls.SearchMode.AutoComplete
                End If
            End With
        Catch ex As Exception
            ' As in the other handlers, a failure is published and loading the form continues.
            MySession.PublishException(ex, Nothing)
        Finally
        End Try
    End Sub

End Class
