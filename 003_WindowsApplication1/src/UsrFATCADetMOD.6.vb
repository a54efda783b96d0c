' Fills the tax-residence and nationality lookup editors with data the first time each control's
' window handle is created. Both handlers follow the same path. They skip when glUnitKerja is
' "TAX_IDN", build a two-column request, optionally encrypt it, fetch rows through GetLookupData,
' then set up columns and display and value members. They read the shared globals cChilkat,
' gsUserId, gsSessionId and gsDbConnection, and overwrite gsRnd on every fetch. With Option
' Compare Text, string tests such as the unit check ignore case.
Option Compare Text

Imports DevExpress.XtraEditors.Controls
Imports CCMService.Common
Imports DevExpress.Utils


Partial Public Class UsrFATCADetMOD
    Inherits DevExpress.XtraEditors.XtraUserControl

    ''' <summary>
    ''' One handler serves all twelve tax-residence editors. Because sender is typed As Object, each
    ''' Properties access is resolved at run time. The unit check returns before anything is built,
    ''' so a value such as "tax_idn" also leaves these editors empty.
    ''' </summary>
    Private Sub leFatcaSHTaxResidence1_HandleCreated(sender As Object, e As System.EventArgs) Handles leFatcaSHTaxResidence1.HandleCreated,
                                                                                                     leFatcaSHTaxResidence2.HandleCreated,
                                                                                                     leFatcaSHTaxResidence3.HandleCreated,
                                                                                                     leFatcaSHTaxResidence4.HandleCreated,
                                                                                                     leFatcaTHTaxResidence1.HandleCreated,
                                                                                                     leFatcaTHTaxResidence2.HandleCreated,
                                                                                                     leFatcaTHTaxResidence3.HandleCreated,
                                                                                                     leFatcaTHTaxResidence4.HandleCreated,
                                                                                                     leFatcaTaxResidence1.HandleCreated,
                                                                                                     leFatcaTaxResidence2.HandleCreated,
                                                                                                     leFatcaTaxResidence3.HandleCreated,
                                                                                                     leFatcaTaxResidence4.HandleCreated

        'JIRA FIN-13023 Lookup Tax Residence
        If glUnitKerja = "TAX_IDN" Then Exit Sub
        'JIRA FIN-13023 End Lookup Tax Residence
        Dim oSQLStr As String = ""
        Dim errMsg As String = ""

        Try
            ' Filling only while DataSource is Nothing stops columns from being added a second
            ' time when a handle is recreated. If the fetch throws, DataSource stays Nothing and
            ' the next HandleCreated tries again.
            If sender.Properties.DataSource Is Nothing Then
                oSQLStr = ANG_ConsSQL + "000054"
                oSQLStr = oSQLStr + CRLF + ANG_ConsSQL + "000053"

                ' When cChilkat is "N", a Rnd() value is appended after "|~|", so the text passed
                ' to EncryptSql differs on each call. The request is logged both before and after
                ' encryption. Any other cChilkat value sends the plain text, and cChilkat is also
                ' handed on to GetLookupData.
                If cChilkat = "N" Then
                    gsRnd = CStr(Rnd())
                    oSQLStr = oSQLStr + "|~|" + gsRnd
                    Logger.WriteLog(LogCategory.Application, "oSQLStr before encrypt = " + oSQLStr)

                    oSQLStr = CommonCryptoEngine.EncryptSql(oSQLStr, "<SQL_ENCRYPTION_KEY>")
                    Logger.WriteLog(LogCategory.Application, "oSQLStr After encrypt = " + oSQLStr)
                End If

                With sender
                    ' Only the DefaultView of the returned table is bound. If GetLookupData
                    ' returns Nothing, this line raises an exception, which ends up in
                    ' errorHandler.
                    .Properties.DataSource = GetLookupData(oSQLStr, gsUserId, gsSessionId, gsDbConnection(0), errMsg, cChilkat).DefaultView
                    .Properties.ShowHeader = False
                    .Properties.SearchMode = SearchMode.AutoComplete
                    .Properties.ShowDropDown = ShowDropDown.Never
                    .Properties.CloseUpKey = New KeyShortcut(Keys.Space)

                    .Properties.Columns.Add(New LookUpColumnInfo(ANG_ConsSQL + "000054", 20, FATCA_CODE))
                    .Properties.Columns.Add(New LookUpColumnInfo(ANG_ConsSQL + "000053", 20, FATCA_DESC))

                    ' Here 000054, the column labelled FATCA_CODE, is the shown text, and the
                    ' hidden 000053 column supplies the stored value.
                    .Properties.DisplayMember = ANG_ConsSQL + "000054"
                    .Properties.ValueMember = ANG_ConsSQL + "000053"
                    .Properties.Columns(ANG_ConsSQL + "000053").Visible = False

                    .Properties.TextEditStyle = TextEditStyles.HideTextEditor
                End With
            End If


        Catch ex As Exception
            errorHandler(ex, Nothing)
        End Try

    End Sub


    ''' <summary>
    ''' Four nationality editors share this handler. Its unit test uses an empty Then branch, so the
    ''' Else body runs only for other units, which has the same effect as an early exit.
    ''' </summary>
    Private Sub lefatcaSHNationality_HandleCreated(sender As Object, e As System.EventArgs) Handles lefatcaTHNationality.HandleCreated,
                                                                                                    lefatcaSHNationality.HandleCreated,
                                                                                                    lefatcaGuarNationality.HandleCreated,
                                                                                                    lefatcaPOANationality.HandleCreated

        If glUnitKerja = "TAX_IDN" Then
        Else
            Dim oSQLStr As String = ""
            Dim errMsg As String = ""

            Try
                If sender.Properties.DataSource Is Nothing Then
                    ' The request is built and encrypted exactly as in the tax-residence handler,
                    ' with the same random suffix written to gsRnd.
                    oSQLStr = ANG_ConsSQL + "000065" + CRLF + ANG_ConsSQL + "000066"

                    If cChilkat = "N" Then
                        gsRnd = CStr(Rnd())
                        oSQLStr = oSQLStr + "|~|" + gsRnd
                        Logger.WriteLog(LogCategory.Application, "oSQLStr before encrypt = " + oSQLStr)
                        oSQLStr = CommonCryptoEngine.EncryptSql(oSQLStr, "<SQL_ENCRYPTION_KEY>")
                        Logger.WriteLog(LogCategory.Application, "oSQLStr After encrypt = " + oSQLStr)
                    End If

                    With sender
                        .Properties.DataSource = GetLookupData(oSQLStr, gsUserId, gsSessionId, gsDbConnection(0), errMsg, cChilkat).DefaultView
                        .Properties.ShowHeader = False
                        .Properties.SearchMode = SearchMode.AutoComplete
                        .Properties.ShowDropDown = ShowDropDown.Never
                        .Properties.CloseUpKey = New KeyShortcut(Keys.Space)

                        .Properties.Columns.Add(New LookUpColumnInfo(ANG_ConsSQL + "000065", 20, "Code"))
                        .Properties.Columns.Add(New LookUpColumnInfo(ANG_ConsSQL + "000066", 20, "Nationality")) 'DESCRIPTION

                        ' This is the reverse of the tax-residence layout: the description column
                        ' 000066 is displayed, and the hidden code column 000065 is stored as the
                        ' value.
                        .Properties.DisplayMember = ANG_ConsSQL + "000066"
                        .Properties.ValueMember = ANG_ConsSQL + "000065"
                        .Properties.Columns(ANG_ConsSQL + "000065").Visible = False

                        .Properties.TextEditStyle = TextEditStyles.HideTextEditor
                    End With
                End If
            Catch ex As Exception
                ' As above, a failed fetch leaves DataSource Nothing, so a later handle creation
                ' repeats the request.
                errorHandler(ex, Nothing)
            End Try
        End If

    End Sub

End Class
