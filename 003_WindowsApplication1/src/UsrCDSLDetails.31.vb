' Fills DevExpress lookup editors on a CDSL details user control and pre-fills text boxes from
' them. A bank-status lookup binds itself to a relational-master query when its handle is created.
' FillCDSLLookup runs one country query into the shared field cdsllkpDT and binds that table to
' twelve country lookups, so it must run before FillCDSLLEUIT_FORMCOUNTRY can read the table.
' Validating any of those country lookups runs a join query and copies the first row's COUNTRY
' value into the matching text box if that box is blank. Option Compare Text makes the string
' comparisons here case-insensitive.
Option Compare Text
Imports System.DBNull
Imports DevExpress.XtraEditors
Imports CCMService.Common
Partial Public Class UsrCDSLDetails
    Inherits DevExpress.XtraEditors.XtraUserControl

    ''' <summary>
    ''' Country table shared by FillCDSLLookup, which sets it, and FillCDSLLEUIT_FORMCOUNTRY, which
    ''' binds it. It stays Nothing until FillCDSLLookup runs.
    ''' </summary>
    Dim cdsllkpDT As DataTable

    ''' <summary>
    ''' Binds on handle creation, and only while DataSource is Nothing, so a later recreated handle
    ''' does not add the Sno column a second time. sender is used late-bound through With.
    ''' </summary>
    Private Sub lecdslbankstatus_HandleCreated(sender As Object, e As EventArgs) Handles lecdslbankstatus.HandleCreated
        Dim strsql As String = ""
        Dim rej As String = ""
        Try
            With sender
                If .Properties.DataSource Is Nothing Then
                    strsql &= "SELECT Sno, STATUS FROM CCMS_RELATIONALMASTERS WHERE MASTERCODE='BNKSTS'"
                    strsql &= ""
                    strsql &= ""
                    strsql &= ""
                    strsql &= ""
                    strsql &= ""
                    ' In debug mode the query gets a random tag appended and is logged before it
                    ' is passed through EncryptSql and executed. The same steps are repeated
                    ' before every query in this class.
                    If gDebugMode = 1 Then
                        gQueryTag = Rnd()
                        strsql = strsql & "" & gQueryTag
                        CCMService.Common.Logger.WriteLog(CCMService.Common.LogCategory.Debug, "" & strsql)
                        strsql = CCMService.Common.CommonCryptoEngine.EncryptSql(strsql, "")
                    End If
                    ' Only Sno is shown as a column, and it is both the display and the value
                    ' member. The STATUS column the query returns is therefore neither shown nor
                    ' selected.
                    .Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("Sno", 10, "Serial No"))
                    .Properties.DataSource = fnExecuteDataTable(strsql, gConnectionString, gProviderName, gServerNames(0), rej, gDebugMode).DefaultView
                    .Properties.DisplayMember = "Sno"
                    .Properties.ValueMember = "Sno"
                    .Properties.ShowPopupShadow = False
                    .Properties.BestFit()
                    .Properties.SearchMode = DevExpress.XtraEditors.Controls.SearchMode.AutoComplete
                End If
            End With
        Catch ex As Exception
            ErrorHandler(ex, Nothing)
        End Try

    End Sub

    ''' <summary>
    ''' Runs the country query once, then hands the same table to each country lookup. Calling it
    ''' again replaces cdsllkpDT, but lookups that are already bound keep their earlier view.
    ''' </summary>
    Public Sub FillCDSLLookup()
        Dim strsql As String = ""
        Dim rej As String = ""
        strsql = ""


        strsql &= " SELECT COUNTRY_NAME COUNTRY FROM CCMS_COUNTRYLOOKUP WHERE STATUS='A' ORDER BY DISPORDER"
        strsql &= ""
        If gDebugMode = 1 Then
            gQueryTag = Rnd()
            strsql = strsql & "" & gQueryTag
            CCMService.Common.Logger.WriteLog(CCMService.Common.LogCategory.Debug, "" & strsql)
            strsql = CCMService.Common.CommonCryptoEngine.EncryptSql(strsql, "")
        End If
        ' The result is kept in the field, because FillCDSLLEUIT_FORMCOUNTRY reads cdsllkpDT
        ' rather than taking a table argument.
        cdsllkpDT = fnGetDataTable(strsql, gDebugMode)
        cdsllkpDT.Dispose()
        ' All twelve editors get the DefaultView of the same table, so each one lists the active
        ' countries in DISPORDER order.
        FillCDSLLEUIT_FORMCOUNTRY(lecdslcorrcountry)
        FillCDSLLEUIT_FORMCOUNTRY(lecdslpermanentcountry)
        FillCDSLLEUIT_FORMCOUNTRY(lecdslshcountry)
        FillCDSLLEUIT_FORMCOUNTRY(lecdslthcountry)
        FillCDSLLEUIT_FORMCOUNTRY(lecdslguardiancountry)
        FillCDSLLEUIT_FORMCOUNTRY(lecdslnomineecountry)
        FillCDSLLEUIT_FORMCOUNTRY(lecdsl2ndnomcountry)
        FillCDSLLEUIT_FORMCOUNTRY(lecdsl3rdnomcountry)
        FillCDSLLEUIT_FORMCOUNTRY(lecdslnmguardiancountry)
        FillCDSLLEUIT_FORMCOUNTRY(lecdsl2ndnmguarcountry)
        FillCDSLLEUIT_FORMCOUNTRY(lecdsl3rdnmguarcountry)
        FillCDSLLEUIT_FORMCOUNTRY(lepmscountry)
    End Sub
    ''' <summary>
    ''' Binds one lookup to cdsllkpDT with COUNTRY as both its display and value member. It skips
    ''' any editor that already has a DataSource, and any exception goes to ErrorHandler.
    ''' </summary>
    Private Sub FillCDSLLEUIT_FORMCOUNTRY(ByVal lecdslSender As DevExpress.XtraEditors.LookUpEdit)
        Dim strsql As String = ""
        Dim rej As String = ""
        Try
            With lecdslSender
                If .Properties.DataSource Is Nothing Then
                    .Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("COUNTRY", 10, "COUNTRY NAME"))
                    .Properties.DataSource = cdsllkpDT.DefaultView
                    .Properties.DisplayMember = "COUNTRY"
                    .Properties.ValueMember = "COUNTRY"
                    .Properties.ShowPopupShadow = False
                    .Properties.BestFit()
                    .Properties.SearchMode = DevExpress.XtraEditors.Controls.SearchMode.AutoComplete
                End If
            End With
        Catch ex As Exception
            ErrorHandler(ex, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' One handler serves twelve country lookups. It tells them apart by the sender's Name and
    ''' writes into the text box that belongs to that lookup.
    ''' </summary>
    Private Sub lecdslpermanentcountry_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles lecdslpermanentcountry.Validating, lecdslguardiancountry.Validating, lecdslthcountry.Validating, lecdslshcountry.Validating, lecdslcorrcountry.Validating, lecdslnomineecountry.Validating, lecdslnmguardiancountry.Validating, lecdsl2ndnomcountry.Validating, lecdsl2ndnmguarcountry.Validating, lecdsl3rdnomcountry.Validating, lecdsl3rdnmguarcountry.Validating, lepmscountry.Validating
        ' This guard acts only once the editor has been bound with COUNTRY as its display member.
        ' An unbound editor is left alone.
        If sender.Properties.DisplayMember = "COUNTRY" Then
            Dim strsql As String = ""
            Dim rej As String = ""
            Dim iscnt As String = ""
            Dim dTable As DataTable = Nothing
            ' The RIGHT JOIN starts from the active country list, and nvl turns a missing
            ' relational Sno into 0 and a missing STATUS into '9'.
            strsql &= " SELECT CCML.COUNTRY_NAME COUNTRY,nvl(Sno,0) Sno, nvl(CRL.STATUS,'9') STATUS FROM CCMS_RELATIONALMASTERS CRL"
            strsql &= " RIGHT JOIN CCMS_COUNTRYLOOKUP CCML ON CRL.CMVALUE=CCML.COUNTRY_CODE WHERE MASTERCODE='BNKSTS'"
            strsql &= " AND CCML.STATUS='A'"
            strsql &= " ORDER BY CCML.DISPORDER"
            strsql &= ""
            If gDebugMode = 1 Then
                gQueryTag = Rnd()
                strsql = strsql & "" & gQueryTag
                CCMService.Common.Logger.WriteLog(CCMService.Common.LogCategory.Debug, "" & strsql)
                strsql = CCMService.Common.CommonCryptoEngine.EncryptSql(strsql, "")
            End If
            dTable = fnGetDataTable(strsql, gDebugMode)
            dTable.Dispose()
            ' Only the first row, in DISPORDER order, is used. If there are no rows, iscnt stays
            ' empty and the blank box is given that empty value.
            If dTable.Rows.Count > 0 Then
                iscnt = dTable.Rows(0)("COUNTRY").ToString.Trim
            End If
            ' Each branch writes iscnt only when the target box's trimmed text is empty, so a
            ' value already typed by the user is never overwritten.
            If CType(sender, Object).Name = "lecdslnmguardiancountry" Then
                If ctxtcdslIsdNo1.Text.Trim = "" Or ctxtcdslIsdNo1.Text.Trim = "" Then
                    ctxtcdslIsdNo1.Text = iscnt
                End If
            ElseIf CType(sender, Object).Name = "lecdslshcountry" Then
                If ctxtshcdslisdno.Text.Trim = "" Or ctxtshcdslisdno.Text.Trim = "" Then
                    ctxtshcdslisdno.Text = iscnt
                End If
            ElseIf CType(sender, Object).Name = "lecdslthcountry" Then
                If ctxtthcdslisdno.Text.Trim = "" Or ctxtthcdslisdno.Text.Trim = "" Then
                    ctxtthcdslisdno.Text = iscnt
                End If
            ElseIf CType(sender, Object).Name = "lecdslguardiancountry" Then
                If ctxtcdslguardianISDno.Text.Trim = "" Or ctxtcdslguardianISDno.Text.Trim = "" Then
                    ctxtcdslguardianISDno.Text = iscnt
                End If
            ElseIf CType(sender, Object).Name = "lecdslnomineecountry" Then
                If ctxtcdslnomISDno.Text.Trim = "" Or ctxtcdslnomISDno.Text.Trim = "" Then
                    ctxtcdslnomISDno.Text = iscnt
                End If
            ElseIf CType(sender, Object).Name = "ctxtcdslNomGuarIsdno1" Then
                If ctxtcdslNomGuarIsdno1.Text.Trim = "" Or ctxtcdslNomGuarIsdno1.Text.Trim = "" Then
                    ctxtcdslNomGuarIsdno1.Text = iscnt
                End If
            ElseIf CType(sender, Object).Name = "lecdsl2ndnomcountry" Then
                If ctxtcdsl2ndnomIsdno.Text.Trim = "" Or ctxtcdsl2ndnomIsdno.Text.Trim = "" Then
                    ctxtcdsl2ndnomIsdno.Text = iscnt
                End If
            ElseIf CType(sender, Object).Name = "lecdsl2ndnmguarcountry" Then
                If ctxtcdsl2ndnomgurisdno.Text.Trim = "" Or ctxtcdsl2ndnomgurisdno.Text.Trim = "" Then
                    ctxtcdsl2ndnomgurisdno.Text = iscnt
                End If
            ElseIf CType(sender, Object).Name = "lecdsl3rdnomcountry" Then
                If ctxtcdsl3rdnomISDno.Text.Trim = "" Or ctxtcdsl3rdnomISDno.Text.Trim = "" Then
                    ctxtcdsl3rdnomISDno.Text = iscnt
                End If
            ElseIf CType(sender, Object).Name = "lecdsl3rdnmguarcountry" Then
                If ctxtcdsl3rdnomgurISDno.Text.Trim = "" Or ctxtcdsl3rdnomgurISDno.Text.Trim = "" Then
                    ctxtcdsl3rdnomgurISDno.Text = iscnt
                End If
            ElseIf CType(sender, Object).Name = "lepmscountry" Then
                If ctxtpmsisd.Text.Trim = "" Or ctxtpmsisd.Text.Trim = "" Then
                    ctxtpmsisd.Text = iscnt
                End If
            End If
        Else
        End If

    End Sub


End Class
