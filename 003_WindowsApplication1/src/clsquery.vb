' Builds report SQL text by joining fragments held in QueryTable, runs it through ReadData and
' returns the result table inside the class-level DataSet. Each report function clears the shared
' strsql buffer, then appends SELECT, the column list, the FROM tables and the WHERE fragments in
' that order. It then adds an optional date range and the caller-set p_condition. When EncrptQuery
' is "Y", the finished text gets a random suffix, is logged, is encrypted, and only then goes to
' ReadData with the same flag. Option Compare Text makes that "Y" test case-insensitive, so "y"
' also matches.
Option Compare Text

Imports CCMService
Imports System.Data.SqlClient
Imports WindowsApplication1.QueryTable
Imports Oracle.ManagedDataAccess.Client
Imports System.ComponentModel.Design.ObjectSelectorEditor
Imports System.Security.Cryptography
Imports CCMService.Common

Partial Public Class clsquery
    ''' <summary>
    ''' Holds the statement being built; each report function clears it first and rebuilds it from
    ''' scratch.
    ''' </summary>
    Dim strsql As String = ""
    Dim crystalDt As New DataTable
    ''' <summary>
    ''' Returned by every report function; each call adds the table read by ReadData to this same
    ''' instance.
    ''' </summary>
    Dim ds As DataSet = New DataSet
    Dim activeclient As String = String.Empty
    Dim optionclause As String = String.Empty
    Dim joinclause As String = String.Empty
    ''' <summary>
    ''' The caller sets this before a report call, and it is appended verbatim after the built
    ''' filters; it is neither quoted nor escaped here.
    ''' </summary>
    Public p_condition As String = ""
    Public p_activeclient As String = ""
#Region "CDD Subscription Checklist"
    ''' <summary>
    ''' Builds the CDD reminder query and returns it in ds; p_EntireDate = 0 limits rows to the
    ''' From/To range, and any other value adds no date filter.
    ''' </summary>
    Function comRptCDDReminder(ByVal p_EntireDate As Integer, ByVal p_FromDate As String, ByVal p_ToDate As String, ByVal p_option As String) As DataSet
        strsql = ""
        strsql &= activeclient
        strsql &= QueryTable.SELECT_ & vbCrLf
        strsql &= QueryTable.crpt_clinumc_clilname_clifname_comm_p_text & vbCrLf
        strsql &= QueryTable.face_datarr & optionclause

        strsql &= QueryTable.END_ & vbCrLf

        strsql &= QueryTable.FROM_ & vbCrLf
        strsql &= QueryTable.face_sv & vbCrLf
        strsql &= QueryTable.face_we & vbCrLf
        strsql &= QueryTable.face_aw & vbCrLf
        strsql &= QueryTable.face_way & joinclause
        strsql &= ""
        strsql &= ""
        strsql &= ""

        strsql &= QueryTable.WHERE_ & vbCrLf

        If p_EntireDate = 0 Then
            ' Single quotes are doubled before the value is wrapped in quotes, so an input like
            ' 01'Jan becomes '01''Jan' and stays one literal.
            strsql &= QueryTable.clicomm_datarr_BETWEEN & "'" & Replace(p_FromDate, "'", "''") & "'" & B1 & vbCrLf
            strsql &= QueryTable.AND_ & "'" & Replace(p_ToDate, "'", "''") & "'" & B1 & vbCrLf
        End If

        ' The caller filter goes last, after the optional date range.
        strsql &= p_condition

        ' Rnd() gives a value in [0,1) that is appended after a comma, so the plain text differs
        ' between runs before it is logged and encrypted.
        If EncrptQuery = "Y" Then
            randomnumber = Rnd()
            strsql &= "," & randomnumber
            Logger.WriteLog(LogCategory.DE, "strsql===>: " & strsql)
            strsql = CommonCryptoEngine.EncryptSql(strsql, "<SQL_ENCRYPTION_KEY>")
            Logger.WriteLog(LogCategory.DE, "strsql Encypt===>: " & strsql)
        End If


        ' ReadData receives the same EncrptQuery flag that decided whether the text was encrypted.
        crystalDt = ReadData(strsql, EncrptQuery)
        ds.Tables.Add(crystalDt)

        Return ds
    End Function
#End Region
#Region "Change of Address"
    ''' <summary>
    ''' Builds the change-of-address query; p_EntireDate works as in comRptCDDReminder, and
    ''' p_SendonBoth = 1 appends a second SELECT block.
    ''' </summary>
    Function comrptAddressModify(ByVal p_EntireDate As Integer, ByVal p_FromDate As String, ByVal p_ToDate As String, ByVal p_SendonBoth As Integer) As DataSet
        strsql = ""

        strsql &= QueryTable.SELECT_ & vbCrLf
        strsql &= QueryTable.face_clinumc & vbCrLf
        strsql &= QueryTable.face_clilname & vbCrLf
        strsql &= QueryTable.face_clifname & vbCrLf
        strsql &= QueryTable.face_cliadd1 & vbCrLf
        strsql &= QueryTable.face_cliadd2 & vbCrLf
        strsql &= QueryTable.face_cliadd3 & vbCrLf
        strsql &= QueryTable.face_clipostcode & vbCrLf
        strsql &= QueryTable.face_clitin & vbCrLf
        strsql &= QueryTable.face_tmrfm_countryname_nationality & vbCrLf
        strsql &= QueryTable.face_clicdd_clicash_clidefrsn & vbCrLf
        strsql &= QueryTable.clichnadd & vbCrLf
        strsql &= QueryTable.face_clicmrregn_clisex_clidadd_clinaadd_clinorelcenter_clibsloc & vbCrLf

        strsql &= QueryTable.END_ & vbCrLf

        strsql &= QueryTable.FROM_ & vbCrLf
        strsql &= QueryTable.face_clm & vbCrLf
        strsql &= QueryTable.face_cli & vbCrLf
        strsql &= QueryTable.face_aw & vbCrLf
        strsql &= QueryTable.face_sv & vbCrLf
        strsql &= QueryTable.face_tmcou & vbCrLf
        strsql &= ""
        strsql &= ""
        strsql &= ""
        strsql &= ""
        strsql &= ""
        strsql &= ""
        strsql &= ""

        strsql &= QueryTable.WHERE_ & vbCrLf

        If p_EntireDate = 0 Then
            strsql &= QueryTable.clicomm_datarr_BETWEEN & "'" & Replace(p_FromDate, "'", "''") & "'" & B1 & vbCrLf
            strsql &= QueryTable.AND_ & "'" & Replace(p_ToDate, "'", "''") & "'" & B1 & vbCrLf
        End If

        ' The address-change filter follows the date range, here and again in the second block.
        strsql &= QueryTable.clichnadd_IN_DO1BS & vbCrLf

        ' The second block repeats the first block's columns, tables, date range and address
        ' filter after the clichnadd_IN_BOTHL1 fragment; a column change must be made in both
        ' blocks so they keep matching.
        If p_SendonBoth = 1 Then
            strsql &= QueryTable.clichnadd_IN_BOTHL1 & vbCrLf
            strsql &= QueryTable.SELECT_ & vbCrLf
            strsql &= QueryTable.face_clinumc & vbCrLf
            strsql &= QueryTable.face_clilname & vbCrLf
            strsql &= QueryTable.face_clifname & vbCrLf
            strsql &= QueryTable.face_cliadd1 & vbCrLf
            strsql &= QueryTable.face_cliadd2 & vbCrLf
            strsql &= QueryTable.face_cliadd3 & vbCrLf
            strsql &= QueryTable.face_clipostcode & vbCrLf
            strsql &= QueryTable.face_clitin & vbCrLf
            strsql &= QueryTable.face_tmrfm_countryname_nationality & vbCrLf
            strsql &= QueryTable.face_clicdd_clicash_clidefrsn & vbCrLf
            strsql &= QueryTable.clichnadd & vbCrLf
            strsql &= QueryTable.face_clicmrregn_clisex_clidadd_clinaadd_clinorelcenter_clibsloc & vbCrLf
            strsql &= QueryTable.END_ & vbCrLf
            strsql &= QueryTable.FROM_ & vbCrLf
            strsql &= QueryTable.face_clm & vbCrLf
            strsql &= QueryTable.face_cli & vbCrLf
            strsql &= QueryTable.face_aw & vbCrLf
            strsql &= QueryTable.face_sv & vbCrLf
            strsql &= QueryTable.face_tmcou & vbCrLf
            strsql &= ""
            strsql &= ""
            strsql &= ""
            strsql &= ""
            strsql &= ""
            strsql &= ""
            strsql &= ""
            strsql &= QueryTable.WHERE_ & vbCrLf
            If p_EntireDate = 0 Then
                strsql &= QueryTable.clicomm_datarr_BETWEEN & "'" & Replace(p_FromDate, "'", "''") & "'" & B1 & vbCrLf
                strsql &= QueryTable.AND_ & "'" & Replace(p_ToDate, "'", "''") & "'" & B1 & vbCrLf
            End If
            strsql &= QueryTable.clichnadd_IN_DO1BS & vbCrLf

        End If

        ' This is appended once, so when p_SendonBoth = 1 it lands after the second block's
        ' filters rather than the first block's.
        strsql &= p_condition

        If EncrptQuery = "Y" Then
            randomnumber = Rnd()
            strsql &= "," & randomnumber
            Logger.WriteLog(LogCategory.DE, "strsql===>: " & strsql)
            strsql = CommonCryptoEngine.EncryptSql(strsql, "<SQL_ENCRYPTION_KEY>")
            Logger.WriteLog(LogCategory.DE, "strsql Encypt===>: " & strsql)
        End If


        ' The table read here is added to the shared ds and returned.
        crystalDt = ReadData(strsql, EncrptQuery)
        ds.Tables.Add(crystalDt)

        Return ds
    End Function
#End Region

End Class
