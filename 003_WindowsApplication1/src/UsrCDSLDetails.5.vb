' Fills DevExpress lookup editors on the customer screen with code lists from the secdefdetails
' table, querying only while an editor has no data source yet. Every handler builds an SQL string.
' When ClsCustomerScreen.entpdeployed equals 1, it also appends a random sqlno tag kept in the
' shared ClsCustomerScreen.tempsqlno, logs the query and encrypts it, then sends it to
' DataAccessGetDataRequestEngine with the shared connection settings. The sub-status list depends
' on the status editor and the product text box, so it is rebuilt whenever its own value changes.
' Option Compare Text makes string comparisons such as the Nseq check case-insensitive.
Option Compare Text

Imports DevExpress.XtraEditors
Imports CCMService.Common
Imports DevExpress.XtraEditors.Controls
Imports TORVEDOR.DALDataAccess

Partial Public Class UsrCDSLDetails
    Inherits DevExpress.XtraEditors.XtraUserControl

    ''' <summary>
    ''' Runs when the editor's window handle is created. Because of the DataSource check, a
    ''' re-created handle does not query again once a list is bound. The union adds a placeholder
    ''' row described as '--Select One--', and ORDER BY 1 sorts all rows on the category code
    ''' column.
    ''' </summary>
    Private Sub lecdslcustcategory_HandleCreated(sender As Object, e As EventArgs) Handles lecdslcustcategory.HandleCreated
        Dim QCdsl As String = ""
        Dim strerror As String = ""
        Try
            With lecdslcustcategory
                If .Properties.DataSource Is Nothing Then
                    ' compid is concatenated unquoted, so the filter compares CCMCOMPID with it as
                    ' a number.
                    QCdsl &= "SELECT CUSTCATEGORY,defdesc FROM secdefdetails WHERE defid = 'CDBPCUSTCAT' AND CCMCOMPID = " & ClsCustomerScreen.compid.ToString().Trim & " ORDER BY slno"
                    QCdsl &= " UNION ALL "
                    QCdsl &= "SELECT '{0}','--Select One--' FROM dual "
                    QCdsl &= " ORDER BY 1"
                    ' CDbl needs entpdeployed to be numeric text or a number, so both "1" and 1.0
                    ' pass. A non-numeric value throws and reaches the Catch below.
                    If CDbl(ClsCustomerScreen.entpdeployed) = 1 Then
                        ' tempsqlno is shared and overwritten by whichever handler runs last. Rnd
                        ' returns a value from 0 up to but not including 1.
                        ClsCustomerScreen.tempsqlno = CStr(Rnd())
                        QCdsl &= vbCrLf & "^^^sqlno**" & ClsCustomerScreen.tempsqlno
                        Logger.WriteLog(LogCategory.SecurityLog, "6668 : Query: " & QCdsl)
                        QCdsl = CommonCryptoEngine.EncryptSql(QCdsl, "PTCCDSL")
                    End If
                    ' If the data call returns Nothing, DefaultView throws, ProcessError reports
                    ' it, and DataSource stays Nothing, so the next handle creation tries again.
                    .Properties.DataSource = DataAccessGetDataRequestEngine(QCdsl, ClsCustomerScreen.GCcode, ClsCustomerScreen.GLcode, ClsCustomerScreen.gconnection(0), strerror, ClsCustomerScreen.entpdeployed).DefaultView
                    .Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("CUSTCATEGORY", 10, "Code"))
                    .Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("DEFDESC", 10, "Category"))
                    .Properties.Columns("DEFDESC").Visible = False
                    ' The box shows the category code while EditValue carries the hidden DEFDESC
                    ' text.
                    .Properties.DisplayMember = "CUSTCATEGORY"
                    .Properties.ValueMember = "DEFDESC"
                    .Properties.ShowPopupShadow = False
                    .Properties.SearchMode = SearchMode.AutoComplete
                End If
            End With
        Catch ex As Exception
            ClsCustomerScreen.ProcessError(ex, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' Editing the sub-status value reruns the population routine, so the list follows the current
    ''' status and product.
    ''' </summary>
    Private Sub lecdslcustsubstatus_EditValueChanged(ByVal sender As Object, ByVal e As EventArgs) Handles lecdslcustsubstatus.EditValueChanged
        Try
            lecdslcustsubstatus_HandleCreated(sender, e)
        Catch ex As Exception
            ClsCustomerScreen.ProcessError(ex, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' Requires a non-blank status, because the status value becomes part of the defid being
    ''' searched.
    ''' </summary>
    Private Sub lecdslcustsubstatus_HandleCreated(sender As Object, e As EventArgs) Handles lecdslcustsubstatus.HandleCreated
        Dim QCdsl As String = ""
        Dim strerror As String = ""
        If lecdslcuststatus.EditValue Is Nothing Then Return
        If lecdslcuststatus.EditValue.ToString.Trim() = "" Then Return
        ' Clearing the source first makes the DataSource check below always pass, so every call
        ' queries afresh instead of reusing an older list.
        lecdslcustsubstatus.Properties.DataSource = Nothing
        Try
            With lecdslcustsubstatus
                ' With a blank product the routine leaves after the source was already cleared, so
                ' the editor shows no list.
                If ntxtcdslproduct.Text.ToString().Trim() = "" Then Return
                If .Properties.DataSource Is Nothing Then
                    ' The defid is the fixed prefix plus the trimmed status. For example, status
                    ' "A" searches 'CDBPCUSSTATUSSA'. EscapeSqlText turns a product such as O'Neil
                    ' into O''Neil so the literal stays closed.
                    QCdsl &= "SELECT defdesc,defshortdesc FROM secdefdetails WHERE defid = 'CDBPCUSSTATUSS" & EscapeSqlText(lecdslcuststatus.EditValue.ToString().Trim) & "' AND cdbpproduct='" + EscapeSqlText(ntxtcdslproduct.Text.ToString().Trim) + "' AND custcategory='' AND nomineetype='' AND CCMCOMPID = " & ClsCustomerScreen.compid.ToString().Trim & " ORDER BY slno"
                    QCdsl &= " UNION ALL "
                    QCdsl &= "SELECT '{0}','--Select One--' FROM dual "
                    ' ORDER BY 2 sorts on defshortdesc, so the placeholder row is ordered by its
                    ' '--Select One--' text.
                    QCdsl &= " ORDER BY 2"
                    If CDbl(ClsCustomerScreen.entpdeployed) = 1 Then
                        ClsCustomerScreen.tempsqlno = CStr(Rnd())
                        QCdsl &= vbCrLf & "^^^sqlno**" & ClsCustomerScreen.tempsqlno
                        Logger.WriteLog(LogCategory.SecurityLog, "7062 : Query: " & QCdsl)
                        QCdsl = CommonCryptoEngine.EncryptSql(QCdsl, "PTCCDSL")
                    End If
                    .Properties.DataSource = DataAccessGetDataRequestEngine(QCdsl, ClsCustomerScreen.GCcode, ClsCustomerScreen.GLcode, ClsCustomerScreen.gconnection(0), strerror, ClsCustomerScreen.entpdeployed).DefaultView
                    ' This routine reruns on every value change, so columns are added only on the
                    ' first pass. Without the check, each pass would add duplicate Code and Sub
                    ' Status columns.
                    If .Properties.Columns.Count = 0 Then
                        .Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("DEFSHORTDESC", 10, "Code"))
                        .Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("DEFDESC", 10, "Sub Status"))
                    End If
                    .Properties.Columns("DEFDESC").Visible = False
                    .Properties.DisplayMember = "DEFSHORTDESC"
                    .Properties.ValueMember = "DEFDESC"
                    .Properties.ShowPopupShadow = False
                    .Properties.SearchMode = SearchMode.AutoComplete
                End If
            End With
        Catch ex As Exception
            ClsCustomerScreen.ProcessError(ex, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' Doubles each single quote so the value can sit inside a quoted SQL literal. Nothing becomes
    ''' an empty string.
    ''' </summary>
    Private Shared Function EscapeSqlText(value As String) As String
        If value Is Nothing Then Return ""
        Return value.Replace("'", "''")
    End Function

    ''' <summary>
    ''' Unlike the other lists, this adds no placeholder row. Instead it appends two fixed rows,
    ''' code 2 Savings and code 1 Current, to whatever the table returns.
    ''' </summary>
    Private Sub lecdsldivibankactype_HandleCreated(sender As Object, e As EventArgs) Handles lecdsldivibankactype.HandleCreated
        Dim QCdsl As String = ""
        Dim strerror As String = ""
        Try
            With lecdsldivibankactype
                If .Properties.DataSource Is Nothing Then
                    QCdsl &= "SELECT DEFSHORTDESC,DEFDESC FROM secdefdetails WHERE defid = 'DIVIBANKACTYPE' AND CCMCOMPID = " & ClsCustomerScreen.compid.ToString().Trim & " ORDER BY slno"
                    QCdsl &= " UNION ALL "
                    QCdsl &= "SELECT '" + "2" + "','Savings' FROM dual "
                    QCdsl &= " UNION ALL "
                    QCdsl &= "SELECT '" + "1" + "','Current' FROM dual "
                    ' Sorting on the description puts Current before Savings, with the table's
                    ' rows placed among them by their own descriptions.
                    QCdsl &= " ORDER BY 2"
                    If CDbl(ClsCustomerScreen.entpdeployed) = 1 Then
                        ClsCustomerScreen.tempsqlno = CStr(Rnd())
                        QCdsl &= vbCrLf & "^^^sqlno**" & ClsCustomerScreen.tempsqlno
                        Logger.WriteLog(LogCategory.SecurityLog, "7089 : Query: " & QCdsl)
                        QCdsl = CommonCryptoEngine.EncryptSql(QCdsl, "PTCCDSL")
                    End If
                    .Properties.DataSource = DataAccessGetDataRequestEngine(QCdsl, ClsCustomerScreen.GCcode, ClsCustomerScreen.GLcode, ClsCustomerScreen.gconnection(0), strerror, ClsCustomerScreen.entpdeployed).DefaultView
                    .Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("DEFSHORTDESC", 10, "Code"))
                    .Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("DEFDESC", 10, "Branch Address"))
                    .Properties.Columns("DEFDESC").Visible = False
                    .Properties.DisplayMember = "DEFSHORTDESC"
                    .Properties.ValueMember = "DEFDESC"
                    .Properties.ShowPopupShadow = False
                    .Properties.SearchMode = SearchMode.AutoComplete
                End If
            End With
        Catch ex As Exception
            ClsCustomerScreen.ProcessError(ex, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' This query has no company filter and no placeholder row. DISTINCT removes repeated dpid and
    ''' description pairs.
    ''' </summary>
    Private Sub lecdsldpid_HandleCreated(sender As Object, e As EventArgs) Handles lecdsldpid.HandleCreated
        Dim QCdsl As String = ""
        Dim strerror As String = ""
        Try
            With lecdsldpid
                If .Properties.DataSource Is Nothing Then
                    QCdsl &= "SELECT DISTINCT dpid,defdesc FROM secdefdetails WHERE defid = 'DPID' "
                    QCdsl &= " ORDER BY 2"
                    If CDbl(ClsCustomerScreen.entpdeployed) = 1 Then
                        ClsCustomerScreen.tempsqlno = CStr(Rnd())
                        QCdsl &= vbCrLf & "^^^sqlno**" & ClsCustomerScreen.tempsqlno
                        Logger.WriteLog(LogCategory.SecurityLog, "7502 : Query: " & QCdsl)
                        QCdsl = CommonCryptoEngine.EncryptSql(QCdsl, "PTCCDSL")
                    End If
                    Dim dsresult As DataTable = DataAccessGetDataRequestEngine(QCdsl, ClsCustomerScreen.GCcode, ClsCustomerScreen.GLcode, ClsCustomerScreen.gconnection(0), strerror, ClsCustomerScreen.entpdeployed)
                    ' The list is bound only when rows came back. An empty table is disposed and
                    ' DataSource stays Nothing, so a later handle creation queries again.
                    If dsresult IsNot Nothing Then
                        If dsresult.Rows.Count > 0 Then
                            .Properties.DataSource = dsresult.DefaultView
                        Else
                            dsresult.Dispose()
                        End If
                    End If
                    ' Columns are built with a width of 8 and only when none exist. The code
                    ' column is shown while DEFDESC is hidden below.
                    If .Properties.Columns.Count = 0 Then
                        Dim ilookid As New DevExpress.XtraEditors.Controls.LookUpColumnInfo("DPID", 8, "Code")
                        Dim icol As Integer = .Properties.Columns.Add(ilookid)
                        Dim ilookdesc As New DevExpress.XtraEditors.Controls.LookUpColumnInfo("DEFDESC", 8, "DPID")
                        Dim icol1 As Integer = .Properties.Columns.Add(ilookdesc)
                    End If
                    .Properties.DisplayMember = "DPID"
                    .Properties.ValueMember = "DEFDESC"
                    .Properties.Columns("DEFDESC").Visible = False
                    .Properties.ShowPopupShadow = False
                    .Properties.SearchMode = SearchMode.AutoComplete
                    ' For customers whose Nseq is "AT" in any letter case, and who are not marked
                    ' IsFromPT, the first returned row is preselected. Text receives its DPID and
                    ' then EditValue receives its description.
                    If ClsCustomerScreen.CustomerInfo.Nseq = "AT" Then

                        If ClsCustomerScreen.CustomerInfo.IsFromPT = False Then
                            .Text = dsresult.Rows(0)("DPID").ToString().Trim()
                            .EditValue = dsresult.Rows(0)("DEFDESC").ToString
                        End If

                    End If

                End If
            End With
        Catch ex As Exception
            ClsCustomerScreen.ProcessError(ex, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' Here the roles are reversed compared with the other lists. The box displays the education
    ''' description, while EditValue holds the hidden short code. Only rows with nature 'ND' for the
    ''' current company are read.
    ''' </summary>
    Private Sub lecdsleducation_HandleCreated(sender As Object, e As EventArgs) Handles lecdsleducation.HandleCreated
        Dim QCdsl As String = ""
        Dim strerror As String = ""
        Try
            With lecdsleducation
                If .Properties.DataSource Is Nothing Then
                    QCdsl &= "SELECT DEFDESC,DEFSHORTDESC FROM secdefdetails WHERE defid = 'EDUCATION' AND nature='ND' AND CCMCOMPID = " & ClsCustomerScreen.compid.ToString().Trim & " ORDER BY slno"
                    QCdsl &= " UNION ALL "
                    QCdsl &= "SELECT '{0}','--Select One--' FROM dual "
                    ' ORDER BY 2 sorts on the short code column, where the placeholder row carries
                    ' '--Select One--'.
                    QCdsl &= " ORDER BY 2"
                    If CDbl(ClsCustomerScreen.entpdeployed) = 1 Then
                        ClsCustomerScreen.tempsqlno = CStr(Rnd())
                        QCdsl &= vbCrLf & "^^^sqlno**" & ClsCustomerScreen.tempsqlno
                        Logger.WriteLog(LogCategory.SecurityLog, "7567 : Query: " & QCdsl)
                        QCdsl = CommonCryptoEngine.EncryptSql(QCdsl, "PTCCDSL")
                    End If
                    .Properties.DataSource = DataAccessGetDataRequestEngine(QCdsl, ClsCustomerScreen.GCcode, ClsCustomerScreen.GLcode, ClsCustomerScreen.gconnection(0), strerror, ClsCustomerScreen.entpdeployed).DefaultView
                    .Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("DEFDESC", 10, "Education"))
                    .Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("DEFSHORTDESC", 10, "Code"))
                    .Properties.Columns("DEFSHORTDESC").Visible = False
                    .Properties.DisplayMember = "DEFDESC"
                    .Properties.ValueMember = "DEFSHORTDESC"
                    .Properties.ShowPopupShadow = False
                    .Properties.SearchMode = SearchMode.AutoComplete
                End If
            End With
        Catch ex As Exception
            ClsCustomerScreen.ProcessError(ex, Nothing)
        End Try
    End Sub

End Class
