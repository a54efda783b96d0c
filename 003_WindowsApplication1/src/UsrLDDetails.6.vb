' Fills this user control's lookup editors from the database the first time each editor's window
' handle is created. Each handler builds a SQL string. When gVar.PgNo is 1 it tags the string with
' a random marker, logs it and passes it through CommonCryptoEngine.EncryptSql before GetDA runs
' it on the gVar.MIDBConnString connection. The DefaultView of the returned rows becomes the
' editor's DataSource, and a non-Nothing DataSource is what stops later handle creations from
' querying again. The bank account-type handler also fills the matching editor on the multi-firm
' control when the active connection is gVar.TELRIREXConn.
Option Compare Text

Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls
Imports CCMService.Common

Partial Public Class UsrLDDetails
    Inherits DevExpress.XtraEditors.XtraUserControl

    ''' <summary>
    ''' The bank handler reaches this field through gVar.loUsrLDDetails.loUsrMultiFirm, so it must
    ''' be set on that instance before leldbankactype gets its handle; otherwise the resulting
    ''' exception goes to CatchMessage.
    ''' </summary>
    Public loUsrMultiFirm As UsrMultiFirmDet

    Friend Sub leldbankactype_HandleCreated(sender As Object, e As EventArgs) Handles leldbankactype.HandleCreated
        Dim lsSQL As String = String.Empty
        Dim lsRemarks As String = String.Empty
        Try
            With leldbankactype
                ' A handle can be recreated during the control's lifetime, so this check keeps the
                ' query to one run per editor once a DataSource has been bound.
                If .Properties.DataSource Is Nothing Then
                    ' Because lsSQL starts empty, the finished query begins with a line break;
                    ' every handler builds its text the same way.
                    lsSQL += vbCrLf + "select bank.acccode, bank.accname"
                    lsSQL += vbCrLf + "from " + gsBankAlias + "." + gVar.DBtbl_BankCode + " bank"
                    lsSQL += vbCrLf + "WHERE isinactive = '0'"
                    lsSQL += vbCrLf + "order by bank.acccode"

                    If gVar.PgNo = 1 Then
                        gVar.tmpLogin = Rnd()
                        lsSQL += vbCrLf + " /* " & gVar.tmpLogin

                        Logger.WriteLog(LogCategory.DEBUG, "LogID: " & lsSQL)
                        ' The log entry is written before this call, so the log holds the readable
                        ' query and GetDA receives the transformed text.
                        lsSQL = CommonCryptoEngine.EncryptSql(lsSQL, "222")
                    End If

                    .Properties.DataSource = GetDA(lsSQL, gVar.MIDBConnString, gVar.MIDBType, gVar.MIConn(0), lsRemarks, gVar.PgNo).DefaultView
                    ' Adding only when there are no columns keeps a designer-defined or earlier
                    ' column from being duplicated.
                    If .Properties.Columns.Count = 0 Then
                        .Properties.Columns.Add(New LookUpColumnInfo("acccode", 20, "Code"))
                    End If
                    ' Value and display both use acccode, so the edit value equals the shown code;
                    ' accname is fetched but has no column.
                    .Properties.ValueMember = "acccode"
                    .Properties.DisplayMember = "acccode"
                    .Properties.ShowPopupShadow = False
                    .Properties.SearchMode = DevExpress.XtraEditors.Controls.SearchMode.AutoComplete
                End If
            End With

            ' Option Compare Text makes this string comparison case-insensitive.
            If gVar.DBConnectionString = gVar.TELRIREXConn Then
                With gVar.loUsrLDDetails.loUsrMultiFirm.leMFbankactype
                    If .Properties.DataSource Is Nothing Then
                        ' lsSQL is still empty only when the first editor already had data and
                        ' skipped its block. Otherwise the text built above is reused, already
                        ' encrypted with the same marker when PgNo is 1.
                        If lsSQL = String.Empty Then
                            lsSQL = vbCrLf + "select bank.acccode, bank.accname"
                            lsSQL += vbCrLf + "from " + gsBankAlias + "." + gVar.DBtbl_BankCode + " bank"
                            lsSQL += vbCrLf + "WHERE isinactive = '0'"
                            lsSQL += vbCrLf + "order by bank.acccode"


                            If gVar.PgNo = 1 Then
                                gVar.tmpLogin = Rnd()
                                lsSQL += vbCrLf + " /* " & gVar.tmpLogin

                                Logger.WriteLog(LogCategory.DEBUG, "LogID: " & lsSQL)
                                lsSQL = CommonCryptoEngine.EncryptSql(lsSQL, "222")
                            End If
                        End If
                        .Properties.DataSource = GetDA(lsSQL, gVar.MIDBConnString, gVar.MIDBType, gVar.MIConn(0), lsRemarks, gVar.PgNo).DefaultView
                    End If
                    ' Unlike the first editor, columns and members are set here even when this
                    ' editor already had a DataSource.
                    If .Properties.Columns.Count = 0 Then
                        .Properties.Columns.Add(New LookUpColumnInfo("acccode", 20, "Code"))
                    End If
                    .Properties.ValueMember = "acccode"
                    .Properties.DisplayMember = "acccode"
                    .Properties.ShowPopupShadow = False
                    .Properties.SearchMode = DevExpress.XtraEditors.Controls.SearchMode.AutoComplete
                End With
            End If

        Catch ex As Exception
            ' If GetDA throws, DataSource stays Nothing, so the next handle creation tries the
            ' query again.
            CatchMessage(ex, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' This handler has no Handles clause, so it runs only if it is attached elsewhere.
    ''' </summary>
    Private Sub leldbankforcms_HandleCreated(sender As Object, e As EventArgs)
        Dim lsSQL As String = String.Empty
        Dim lsRemarks As String = String.Empty
        Try
            With leldbankforcms
                If .Properties.DataSource Is Nothing Then
                    lsSQL += vbCrLf + "select    result.trxnid,result.rctrxnid  "
                    lsSQL += vbCrLf + ",result.clientid   "
                    lsSQL += vbCrLf + ",result.trxndate  "
                    lsSQL += vbCrLf + ",result.trxntype  "
                    lsSQL += vbCrLf + ",result.particulars  "
                    lsSQL += vbCrLf + ",result.amount  "
                    lsSQL += vbCrLf + ",result.fintrxnid "
                    ' UNION ALL keeps rows that appear in both sources, so one fintrxnid can show
                    ' up more than once in the list.
                    lsSQL += vbCrLf + "from ( " + vbCrLf + "select trxnid,rctrxnid,clientid,trxndate,trxntype,particulars,amount,fintrxnid from " + gsCIPAlias + "." + gVar.DBtbl_CIPDetailCL + vbCrLf + " union all" + vbCrLf + " select trxnid,rctrxnid,clientid,trxndate,trxntype,particulars,amount,fintrxnid from dlsaccount.tblcashiptrxn)result"


                    If gVar.PgNo = 1 Then
                        gVar.tmpLogin = Rnd()
                        lsSQL += vbCrLf + " /* " & gVar.tmpLogin

                        Logger.WriteLog(LogCategory.DEBUG, "LogID: " & lsSQL)
                        lsSQL = CommonCryptoEngine.EncryptSql(lsSQL, "222")
                    End If

                    .Properties.DataSource = GetDA(lsSQL, gVar.MIDBConnString, gVar.MIDBType, gVar.MIConn(0), lsRemarks, gVar.PgNo).DefaultView
                    ' The column is added without a count check; the DataSource guard above limits
                    ' it to a single add.
                    .Properties.Columns.Add(New LookUpColumnInfo("fintrxnid", 10, "fintrxnid"))
                    .Properties.DisplayMember = "fintrxnid"
                    .Properties.ValueMember = "fintrxnid"
                    .Properties.ShowPopupShadow = False
                    .Properties.SearchMode = DevExpress.XtraEditors.Controls.SearchMode.AutoComplete
                End If
            End With

        Catch ex As Exception
            CatchMessage(ex, Nothing)
        End Try
    End Sub


    Private Sub leldclientpaycategory_HandleCreated(sender As Object, e As EventArgs) Handles leldclientpaycategory.HandleCreated
        Dim lsSQL As String = String.Empty
        Dim lsRemarks As String = String.Empty
        Try
            With leldclientpaycategory
                If .Properties.DataSource Is Nothing Then
                    ' paycategoryid is selected, but only the name becomes a column.
                    lsSQL += vbCrLf + "select  paycategoryid" + vbCrLf + ",paycategoryname"
                    lsSQL += vbCrLf + " from " + gDBAlias + "." + gVar.DBtbl_CLDControlPayCategory


                    If gVar.PgNo = 1 Then
                        gVar.tmpLogin = Rnd()
                        lsSQL += vbCrLf + " /* " & gVar.tmpLogin

                        Logger.WriteLog(LogCategory.DEBUG, "LogID: " & lsSQL)
                        lsSQL = CommonCryptoEngine.EncryptSql(lsSQL, "222")
                    End If

                    .Properties.DataSource = GetDA(lsSQL, gVar.MIDBConnString, gVar.MIDBType, gVar.MIConn(0), lsRemarks, gVar.PgNo).DefaultView
                    .Properties.Columns.Add(New LookUpColumnInfo("paycategoryname", 10, "Pay Category"))
                    .Properties.DisplayMember = "paycategoryname"
                    ' The edit value is the category name, not paycategoryid, so code that reads
                    ' EditValue gets the name text.
                    .Properties.ValueMember = "paycategoryname"
                    .Properties.ShowPopupShadow = False
                    .Properties.SearchMode = DevExpress.XtraEditors.Controls.SearchMode.AutoComplete
                End If
            End With

        Catch ex As Exception
            CatchMessage(ex, Nothing)
        End Try
    End Sub

    Private Sub leldbuytrades_HandleCreated(sender As Object, e As EventArgs) Handles leldbuytrades.HandleCreated
        Dim lsSQL As String = String.Empty
        Dim lsRemarks As String = String.Empty
        Try
            With leldbuytrades
                If .Properties.DataSource Is Nothing Then
                    ' GROUP BY on the only selected column gives each distinct loan reason of 'D'
                    ' transactions once, with no explicit ordering.
                    lsSQL += vbCrLf + "select  loanreason"
                    lsSQL += vbCrLf + " from " + gsCIPAlias + "." + gVar.DBtbl_CIPDetailCL + " loandetail"
                    lsSQL += vbCrLf + " where trxntype = 'D'"
                    lsSQL += vbCrLf + " GROUP BY loanreason"


                    If gVar.PgNo = 1 Then
                        gVar.tmpLogin = Rnd()
                        lsSQL += vbCrLf + " /* " & gVar.tmpLogin

                        Logger.WriteLog(LogCategory.DEBUG, "LogID: " & lsSQL)
                        lsSQL = CommonCryptoEngine.EncryptSql(lsSQL, "222")
                    End If

                    .Properties.DataSource = GetDA(lsSQL, gVar.MIDBConnString, gVar.MIDBType, gVar.MIConn(0), lsRemarks, gVar.PgNo).DefaultView
                    .Properties.Columns.Add(New LookUpColumnInfo("loanreason", 8, "Buy Trade"))
                    .Properties.DisplayMember = "loanreason"
                    .Properties.ValueMember = "loanreason"
                    .Properties.ShowPopupShadow = False
                    .Properties.SearchMode = DevExpress.XtraEditors.Controls.SearchMode.AutoComplete
                End If
            End With

        Catch ex As Exception
            CatchMessage(ex, Nothing)
        End Try
    End Sub

    Private Sub leldsalestrades_HandleCreated(sender As Object, e As EventArgs) Handles leldsalestrades.HandleCreated
        Dim lsSQL As String = String.Empty
        Dim lsRemarks As String = String.Empty
        Try
            With leldsalestrades
                If .Properties.DataSource Is Nothing Then
                    ' This matches the buy-trade query except for the 'S' filter below.
                    lsSQL += vbCrLf + "select  loanreason"
                    lsSQL += vbCrLf + " from " + gsCIPAlias + "." + gVar.DBtbl_CIPDetailCL + " loandetail"
                    lsSQL += vbCrLf + " where trxntype = 'S'"
                    lsSQL += vbCrLf + " GROUP BY loanreason"


                    If gVar.PgNo = 1 Then
                        gVar.tmpLogin = Rnd()
                        lsSQL += vbCrLf + " /* " & gVar.tmpLogin

                        Logger.WriteLog(LogCategory.DEBUG, "LogID: " & lsSQL)
                        lsSQL = CommonCryptoEngine.EncryptSql(lsSQL, "222")
                    End If

                    .Properties.DataSource = GetDA(lsSQL, gVar.MIDBConnString, gVar.MIDBType, gVar.MIConn(0), lsRemarks, gVar.PgNo).DefaultView
                    ' The buy-trade and sell-trade lookups share loanreason as column, value and
                    ' display, so each edit value is the reason text itself.
                    .Properties.Columns.Add(New LookUpColumnInfo("loanreason", 8, "Sell Trade"))
                    .Properties.DisplayMember = "loanreason"
                    .Properties.ValueMember = "loanreason"
                    .Properties.ShowPopupShadow = False
                    .Properties.SearchMode = DevExpress.XtraEditors.Controls.SearchMode.AutoComplete
                End If
            End With

        Catch ex As Exception
            CatchMessage(ex, Nothing)
        End Try
    End Sub

End Class
