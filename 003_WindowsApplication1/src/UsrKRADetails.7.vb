' Fills six lookup editors on the user control with code lists the first time each editor's window
' handle is created. Each handler builds a select over LDCRMCOD (the gender one selects "Entity
' Code" and "Description"), optionally logs and encrypts it when enc is 1, and runs it through
' GlobalFetchData with the shared ssqn, srvrno and srvrs(0) settings. It then binds the result's
' DefaultView and sets the popup columns, display member and value member. The handlers share the
' enc and rtx fields and the same error path through HandleException.
Imports System.ComponentModel
Imports CCMService.Common
Imports System.Net.Mail
Imports System.ServiceModel
Imports CCMService.Entity
Imports DevExpress.XtraEditors.Controls
#Region "Old Namespaces"
#Disable Warning
#End Region

Partial Public Class UsrKRADetails
    Inherits DevExpress.XtraEditors.XtraUserControl

#Region "Maintenance"
    ''' <summary>
    ''' Gender list. The guard keeps a recreated handle from querying again and adding the same
    ''' column a second time.
    ''' </summary>
    Private Sub leshkragender_HandleCreated(sender As Object, e As EventArgs) Handles leshkragender.HandleCreated
        Dim qry As String = ""
        Dim err As String = ""

        Try
            If leshkragender.Properties.DataSource Is Nothing Then
                ' Chr(34) wraps each column name and alias in double quotes, which the alias
                ' "Entity Code" needs because of its space; the aliases must match the
                ' LookUpColumnInfo field names and members set below.
                qry += "select " + Chr(34) + "ENTY_CODE" + Chr(34) + " as " + Chr(34) + "Entity Code" + Chr(34)
                qry += ", " + Chr(34) + "FLDVCDES" + Chr(34) + " as " + Chr(34) + "Description" + Chr(34)
                ' With enc equal to 1 the query is sent encrypted, and enc is also passed to
                ' GlobalFetchData so the fetch can tell which form it received.
                If enc = 1 Then
                    ' A value from Rnd is appended after the separator, so the plain text differs
                    ' from one call to the next even when the query does not.
                    rtx = Rnd()
                    qry = qry + "<QUERY_SEPARATOR>" + rtx
                    ' The log gets the query before encryption, random suffix included.
                    Logger.WriteLog(LogCategory.Query, "plain query: " + qry)
                    qry = CommonCryptoEngine.EncryptSql(qry, "<SQL_ENCRYPTION_KEY>")
                End If
                ' If GlobalFetchData throws, DataSource stays Nothing and the next handle creation
                ' runs the query again. If a later line throws, DataSource is already set and the
                ' setup is not retried.
                leshkragender.Properties.DataSource = GlobalFetchData(qry, ssqn, srvrno, srvrs(0), err, enc).DefaultView
                ' Only one column is added, so the popup lists codes without their descriptions.
                Dim code = leshkragender.Properties.Columns.Add(New LookUpColumnInfo("Entity Code", 10, "Code"))
                ' Display and value are the same field, so EditValue holds the code the user sees.
                leshkragender.Properties.DisplayMember = "Entity Code"
                leshkragender.Properties.ValueMember = "Entity Code"
                ' Space closes the open popup and accepts the highlighted row.
                leshkragender.Properties.CloseUpKey = New DevExpress.Utils.KeyShortcut(Keys.Space)
                leshkragender.Properties.ShowPopupShadow = False
                leshkragender.Properties.SearchMode = DevExpress.XtraEditors.Controls.SearchMode.AutoComplete
                ' HideTextEditor stops free typing, so EditValue can only come from a row in the
                ' list.
                leshkragender.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.HideTextEditor

            End If
        Catch ex As Exception
            ' The error goes to HandleException with no extra argument, and the editor is left in
            ' whatever state it reached.
            HandleException(ex, Nothing)
        End Try
    End Sub
    Private Sub leshkramaritalstatus_HandleCreated(sender As Object, e As EventArgs) Handles leshkramaritalstatus.HandleCreated
        Dim qry As String = ""
        Dim err As String = ""

        Try
            If leshkramaritalstatus.Properties.DataSource Is Nothing Then
                ' Rows come from LDCRMCOD entries whose FLDVCCODEA is '114'. This is the only list
                ' here with an ORDER BY, so the other lists keep the order in which rows come
                ' back.
                qry = "select " + Chr(34) + "FLDVCDES" + Chr(34) + " as " + Chr(34) + "Description" + Chr(34) +
                    ", " + Chr(34) + "FLDVCCODE" + Chr(34) + " as " + Chr(34) + "Code" + Chr(34) +
                    " from LDCRMCOD where FLDVCCODEA='114' ORDER BY FLDVCDES"
                ' Same encryption path as the gender handler, with its own random suffix.
                If enc = 1 Then
                    rtx = Rnd()
                    qry = qry + "<QUERY_SEPARATOR>" + rtx
                    Logger.WriteLog(LogCategory.Query, "plain query: " + qry)
                    qry = CommonCryptoEngine.EncryptSql(qry, "<SQL_ENCRYPTION_KEY>")
                End If
                ' The DefaultView of the fetched table becomes the data source, and also the guard
                ' that blocks a second run.
                leshkramaritalstatus.Properties.DataSource = GlobalFetchData(qry, ssqn, srvrno, srvrs(0), err, enc).DefaultView
                leshkramaritalstatus.Properties.ShowPopupShadow = False
                leshkramaritalstatus.Properties.SearchMode = DevExpress.XtraEditors.Controls.SearchMode.AutoComplete
                leshkramaritalstatus.Properties.ShowDropDown = False
                leshkramaritalstatus.Properties.CloseUpKey = New DevExpress.Utils.KeyShortcut(Keys.Space)
                ' The Description column is added only so it can be hidden below. It still names
                ' the field that supplies the value.
                leshkramaritalstatus.Properties.Columns.Add(New LookUpColumnInfo("Description", 20, "Description"))

                Dim code = leshkramaritalstatus.Properties.Columns.Add(New LookUpColumnInfo("Code", 20, "Code"))
                ' The edit box shows the code while EditValue holds the description. For a row
                ' with Description "A" and Code "B", the user sees "B" and the value read back is
                ' "A", the reverse of nationality and the PAN lists.
                leshkramaritalstatus.Properties.DisplayMember = "Code"
                leshkramaritalstatus.Properties.ValueMember = "Description"
                ' Hiding the column by its field name requires the name to match the "Description"
                ' alias in the query.
                leshkramaritalstatus.Properties.Columns("Description").Visible = False
                leshkramaritalstatus.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.HideTextEditor

            End If
        Catch ex As Exception
            HandleException(ex, Nothing)
        End Try
    End Sub
    Private Sub leshkranationality_HandleCreated(sender As Object, e As EventArgs) Handles leshkranationality.HandleCreated
        Dim qry As String = ""
        Dim err As String = ""

        Try
            If leshkranationality.Properties.DataSource Is Nothing Then
                ' Filters LDCRMCOD on FLDVCCODEA '101' and has no ORDER BY.
                qry = "select " + Chr(34) + "FLDVCDES" + Chr(34) + " as " + Chr(34) + "Description" + Chr(34) +
                    ", " + Chr(34) + "FLDVCCODE" + Chr(34) + " as " + Chr(34) + "Code" + Chr(34) +
                    " from LDCRMCOD where FLDVCCODEA='101'"
                If enc = 1 Then
                    rtx = Rnd()
                    qry = qry + "<QUERY_SEPARATOR>" + rtx
                    Logger.WriteLog(LogCategory.Query, "plain query: " + qry)
                    qry = CommonCryptoEngine.EncryptSql(qry, "<SQL_ENCRYPTION_KEY>")
                End If
                leshkranationality.Properties.DataSource = GlobalFetchData(qry, ssqn, srvrno, srvrs(0), err, enc).DefaultView
                leshkranationality.Properties.ShowPopupShadow = False
                leshkranationality.Properties.SearchMode = DevExpress.XtraEditors.Controls.SearchMode.AutoComplete
                leshkranationality.Properties.ShowDropDown = False
                leshkranationality.Properties.CloseUpKey = New DevExpress.Utils.KeyShortcut(Keys.Space)
                ' The Code column is added first and hidden below, so the popup shows only
                ' descriptions.
                Dim c = leshkranationality.Properties.Columns.Add(New LookUpColumnInfo("Code", 20, "Code"))

                Dim code = leshkranationality.Properties.Columns.Add(New LookUpColumnInfo("Description", 20, "Description"))
                ' The edit box shows the description and EditValue holds the code. For Description
                ' "A" and Code "B", the user sees "A" and the value read back is "B".
                leshkranationality.Properties.DisplayMember = "Description"
                leshkranationality.Properties.ValueMember = "Code"
                ' Columns("Code") finds the column added above by its field name. Renaming the
                ' alias in the query without changing this line would make the lookup fail, and
                ' the exception would go to the catch block.
                leshkranationality.Properties.Columns("Code").Visible = False
                leshkranationality.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.HideTextEditor

            End If
        Catch ex As Exception
            HandleException(ex, Nothing)
        End Try
    End Sub

    Private Sub leshkraoccupation_HandleCreated(sender As Object, e As EventArgs) Handles leshkraoccupation.HandleCreated
        Dim qry As String = ""
        Dim err As String = ""

        Try
            If leshkraoccupation.Properties.DataSource Is Nothing Then
                ' Filters LDCRMCOD on FLDVCCODEA '115' and has no ORDER BY.
                qry = "select " + Chr(34) + "FLDVCDES" + Chr(34) + " as " + Chr(34) + "Description" + Chr(34) +
                    ", " + Chr(34) + "FLDVCCODE" + Chr(34) + " as " + Chr(34) + "Code" + Chr(34) +
                    " from LDCRMCOD where FLDVCCODEA='115'"
                If enc = 1 Then
                    rtx = Rnd()
                    qry = qry + "<QUERY_SEPARATOR>" + rtx
                    Logger.WriteLog(LogCategory.Query, "plain query: " + qry)
                    qry = CommonCryptoEngine.EncryptSql(qry, "<SQL_ENCRYPTION_KEY>")
                End If
                leshkraoccupation.Properties.DataSource = GlobalFetchData(qry, ssqn, srvrno, srvrs(0), err, enc).DefaultView
                leshkraoccupation.Properties.ShowPopupShadow = False
                leshkraoccupation.Properties.SearchMode = DevExpress.XtraEditors.Controls.SearchMode.AutoComplete
                leshkraoccupation.Properties.ShowDropDown = False
                leshkraoccupation.Properties.CloseUpKey = New DevExpress.Utils.KeyShortcut(Keys.Space)
                Dim code = leshkraoccupation.Properties.Columns.Add(New LookUpColumnInfo("Description", 20, "Description"))
                leshkraoccupation.Properties.Columns.Add(New LookUpColumnInfo("Code", 20, "Code"))
                ' Same mapping as marital status: the code is shown and the description is stored,
                ' so code that reads EditValue here gets description text.
                leshkraoccupation.Properties.DisplayMember = "Code"
                leshkraoccupation.Properties.ValueMember = "Description"
                leshkraoccupation.Properties.Columns("Description").Visible = False
                leshkraoccupation.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.HideTextEditor

            End If
        Catch ex As Exception
            HandleException(ex, Nothing)
        End Try
    End Sub
    Private Sub leshkrapanexmpcatg_HandleCreated(sender As Object, e As EventArgs) Handles leshkrapanexmpcatg.HandleCreated
        Dim qry As String = ""
        Dim err As String = ""

        Try
            If leshkrapanexmpcatg.Properties.DataSource Is Nothing Then
                ' Filters LDCRMCOD on FLDVCCODEA '116' and has no ORDER BY.
                qry = "select " + Chr(34) + "FLDVCDES" + Chr(34) + " as " + Chr(34) + "Description" + Chr(34) +
                    ", " + Chr(34) + "FLDVCCODE" + Chr(34) + " as " + Chr(34) + "Code" + Chr(34) +
                    " from LDCRMCOD where FLDVCCODEA='116'"
                If enc = 1 Then
                    rtx = Rnd()
                    qry = qry + "<QUERY_SEPARATOR>" + rtx
                    Logger.WriteLog(LogCategory.Query, "plain query: " + qry)
                    qry = CommonCryptoEngine.EncryptSql(qry, "<SQL_ENCRYPTION_KEY>")
                End If
                leshkrapanexmpcatg.Properties.DataSource = GlobalFetchData(qry, ssqn, srvrno, srvrs(0), err, enc).DefaultView
                leshkrapanexmpcatg.Properties.ShowPopupShadow = False
                leshkrapanexmpcatg.Properties.SearchMode = DevExpress.XtraEditors.Controls.SearchMode.AutoComplete
                leshkrapanexmpcatg.Properties.ShowDropDown = False
                leshkrapanexmpcatg.Properties.CloseUpKey = New DevExpress.Utils.KeyShortcut(Keys.Space)

                Dim code = leshkrapanexmpcatg.Properties.Columns.Add(New LookUpColumnInfo("Code", 20, "Code"))
                leshkrapanexmpcatg.Properties.Columns.Add(New LookUpColumnInfo("Description", 20, "Description"))
                ' The description is shown and the code is stored, as for nationality.
                leshkrapanexmpcatg.Properties.DisplayMember = "Description"
                leshkrapanexmpcatg.Properties.ValueMember = "Code"
                leshkrapanexmpcatg.Properties.Columns("Code").Visible = False
                leshkrapanexmpcatg.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.HideTextEditor

            End If
        Catch ex As Exception
            HandleException(ex, Nothing)
        End Try
    End Sub

    Private Sub leshkrapanid_HandleCreated(sender As Object, e As EventArgs) Handles leshkrapanid.HandleCreated
        Dim qry As String = ""
        Dim err As String = ""

        Try
            If leshkrapanid.Properties.DataSource Is Nothing Then

                ' Filters LDCRMCOD on FLDVCCODEA '117' and has no ORDER BY.
                qry = "select " + Chr(34) + "FLDVCDES" + Chr(34) + " as " + Chr(34) + "Description" + Chr(34) +
                    ", " + Chr(34) + "FLDVCCODE" + Chr(34) + " as " + Chr(34) + "Code" + Chr(34) +
                    " from LDCRMCOD where FLDVCCODEA='117'"
                If enc = 1 Then
                    rtx = Rnd()
                    qry = qry + "<QUERY_SEPARATOR>" + rtx
                    Logger.WriteLog(LogCategory.Query, "plain query: " + qry)
                    qry = CommonCryptoEngine.EncryptSql(qry, "<SQL_ENCRYPTION_KEY>")
                End If
                leshkrapanid.Properties.DataSource = GlobalFetchData(qry, ssqn, srvrno, srvrs(0), err, enc).DefaultView
                leshkrapanid.Properties.ShowPopupShadow = False
                leshkrapanid.Properties.SearchMode = DevExpress.XtraEditors.Controls.SearchMode.AutoComplete
                leshkrapanid.Properties.ShowDropDown = False
                leshkrapanid.Properties.CloseUpKey = New DevExpress.Utils.KeyShortcut(Keys.Space)

                Dim code = leshkrapanid.Properties.Columns.Add(New LookUpColumnInfo("Code", 20, "Code"))
                Dim c = leshkrapanid.Properties.Columns.Add(New LookUpColumnInfo("Description", 20, "Description"))
                ' The description is shown and EditValue holds the code, so values written back
                ' into this editor must be codes for a row to be matched.
                leshkrapanid.Properties.DisplayMember = "Description"
                leshkrapanid.Properties.ValueMember = "Code"
                leshkrapanid.Properties.Columns("Code").Visible = False
                leshkrapanid.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.HideTextEditor

            End If
        Catch ex As Exception
            ' A failure in the query or the fetch leaves DataSource unset, so the editor stays
            ' empty until its handle is created again.
            HandleException(ex, Nothing)
        End Try
    End Sub

#End Region
End Class
