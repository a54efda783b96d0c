' Loads a customer's nominee rows and guardian rows into two grids on this form. Each routine
' builds a SELECT statement from shared text fragments in LDcommonFunctions, filtered by the
' delete-flag condition and the given customer number. When gcon.AuthSelect is "N", each routine
' appends a random-value clause, logs the text and encrypts it. It then fetches a DataTable
' through GetData and binds its view to the grid. Finally it passes each column name to
' Change_Grid_names_property, and any exception goes to gcon.HandleError.
Option Compare Text

Imports System.Data.OracleClient
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.Spreadsheet
Imports DevExpress.XtraSpreadsheet
Imports DevExpress.XtraSpreadsheet.Commands
Imports DevExpress.XtraSpreadsheet.Services.Implementation
Imports DevExpress.XtraSpreadsheet.Forms
Imports DevExpress.XtraSpreadsheet.Menu
Imports CCMLL_Code_Access.CCMBuss.Interfaces
Imports System.Data.SqlTypes
Imports DevExpress.XtraReports.UI
Imports CCMLL_Code_Access.CCMBuss.EntityClasses
Imports DevExpress.XtraGrid.Views.Grid
Imports CCMService.Entity
Imports CCMService.Common

Partial Public Class frmNomineeDetails
    Inherits DevExpress.XtraEditors.XtraForm

    Dim ssid As Integer
    ''' <summary>
    ''' Fills GrconnsdlNom with the nominee rows, including bank details, for the customer number
    ''' ccomclno.
    ''' </summary>
    Sub ShownsdlnomineeRecord(ByVal ccomclno As String)
        Dim cntd As Integer = 0
        Dim cmdheader As String = ""
        Dim strseria As String = String.Empty
        Dim obj As New LDcommonFunctions
        Try
            cmdheader = ""

            ' The select list is built fragment by fragment, so the order of these lines sets the
            ' order of the columns in the result.
            cmdheader = LDcommonFunctions.strsele_row & LDcommonFunctions.strsele_Collater
            cmdheader += LDcommonFunctions.strsele_ccomclno
            cmdheader += LDcommonFunctions.strsele_cName
            cmdheader += LDcommonFunctions.strsele_dDob
            cmdheader += LDcommonFunctions.strsele_cFathername
            cmdheader += LDcommonFunctions.strsele_cPanno
            cmdheader += LDcommonFunctions.strsele_cAccountno
            cmdheader += LDcommonFunctions.strsele_cMobile
            cmdheader += LDcommonFunctions.strsele_cemail
            cmdheader += LDcommonFunctions.strsele_cDoorno
            cmdheader += LDcommonFunctions.strsele_cStreet
            cmdheader += LDcommonFunctions.strsele_cCity
            cmdheader += LDcommonFunctions.strsele_cPincode
            cmdheader += LDcommonFunctions.strsele_cOccupation
            cmdheader += LDcommonFunctions.strsele_cIncomeRange
            cmdheader += LDcommonFunctions.strsele_cBankName
            cmdheader += LDcommonFunctions.strsele_cBranchName
            cmdheader += LDcommonFunctions.strsele_cAccountNumber
            cmdheader += LDcommonFunctions.strsele_cIFSCCODE
            cmdheader += LDcommonFunctions.strsele_Nc_ent_id
            cmdheader += LDcommonFunctions.strsele_eid
            cmdheader += LDcommonFunctions.strfrom_CCM_GID_CUSTOMER_NSDLNOMINEE
            ' The customer number is inserted into the SQL text as it is and followed by a closing
            ' single quote, and it comes after the delete-flag condition.
            cmdheader = cmdheader & LDcommonFunctions.stwhere_Null_delflg + LDcommonFunctions.stwhere_Nc_cus_id & ccomclno & "'"


            ' Option Compare Text makes this comparison case-insensitive, so "n" also takes this
            ' branch; any other value sends the plain SQL text unchanged.
            If gcon.AuthSelect = "N" Then
                ' The random value is kept on gcon as well as appended to the query text, so it
                ' stays visible outside this routine after the call.
                gcon.Random = Rnd()
                cmdheader += LDcommonFunctions.strsele_row_val + gcon.Random
                ' The text is logged at Debug level twice: once in plain form before encryption
                ' and once in its encrypted form after.
                Logger.WriteLog(LogCategory.Debug, "AuthN" + cmdheader)
                cmdheader = CommonCryptoEngine.EncryptSql(cmdheader, "<SQL_ENCRYPTION_KEY>")
                Logger.WriteLog(LogCategory.Debug, "Enc" + cmdheader)
            End If
            ' The same connection string is passed for both connection arguments, and AuthSelect
            ' is passed too, so GetData receives the same flag that decided whether the text was
            ' encrypted.
            Dim dtcom As DataTable = GetData(cmdheader, gcon.connectionString, gcon.connectionString, gcon._ApplicationSchema(0), strseria, gcon.AuthSelect)
            ' Binding the DefaultView rather than the table lets the grid work through the view's
            ' sorting and filtering.
            GrconnsdlNom.DataSource = dtcom.DefaultView
            ' The grid is named by a string, so each string here must match the control's name
            ' exactly, or the call will not find that grid.
            Call Change_Grid_names_property("cName", "GrconnsdlNom")
            Call Change_Grid_names_property("cFathername", "GrconnsdlNom")
            Call Change_Grid_names_property("dDob", "GrconnsdlNom")
            Call Change_Grid_names_property("cPanno", "GrconnsdlNom")
            Call Change_Grid_names_property("cMobile", "GrconnsdlNom")
            Call Change_Grid_names_property("cemail", "GrconnsdlNom")
            Call Change_Grid_names_property("cDoorno", "GrconnsdlNom")
            Call Change_Grid_names_property("cStreet", "GrconnsdlNom")
            Call Change_Grid_names_property("cCity", "GrconnsdlNom")
            Call Change_Grid_names_property("cPincode", "GrconnsdlNom")
            Call Change_Grid_names_property("cAccountno", "GrconnsdlNom")
            Call Change_Grid_names_property("cBankName", "GrconnsdlNom")
            Call Change_Grid_names_property("cOccupation", "GrconnsdlNom")
            Call Change_Grid_names_property("cBranchName", "GrconnsdlNom")
            Call Change_Grid_names_property("cAccountNumber", "GrconnsdlNom")
            Call Change_Grid_names_property("cIFSCCODE", "GrconnsdlNom")
            Call Change_Grid_names_property("cIncomeRange", "GrconnsdlNom")
            Call Change_Grid_names_property("Nc_ent_id", "GrconnsdlNom")
            Call Change_Grid_names_property("eid", "GrconnsdlNom")
            Call Change_Grid_names_property("ccomclno", "GrconnsdlNom")
            Call Change_Grid_names_property("grddel", "GrconnsdlNom")


        Catch ex As Exception
            ' The error is handled here and not rethrown, so a failed query leaves the grid with
            ' whatever it was bound to before.
            gcon.HandleError(ex, Nothing)
        End Try

    End Sub

    ''' <summary>
    ''' Fills grconnsdlguar with the guardian rows for the customer number ccomclno, following the
    ''' same steps as the nominee routine. The differences are the guardian-suffixed column
    ''' fragments, the guardian table and the absence of bank columns.
    ''' </summary>
    Sub ShownsdlguardianRecord(ByVal ccomclno As String)
        Dim cntd As Integer = 0
        Dim cmdheader As String = ""
        Dim strseria As String = String.Empty
        Dim obj As New LDcommonFunctions
        Try
            cmdheader = ""

            cmdheader = LDcommonFunctions.strsele_row & LDcommonFunctions.strsele_Collater
            cmdheader += LDcommonFunctions.strsele_ccomclno
            cmdheader += LDcommonFunctions.strsele_cName_guardian
            cmdheader += LDcommonFunctions.strsele_dDob_guardian
            cmdheader += LDcommonFunctions.strsele_cFathername_guardian
            cmdheader += LDcommonFunctions.strsele_cPanno_guardian
            cmdheader += LDcommonFunctions.strsele_cMobile_guardian
            cmdheader += LDcommonFunctions.strsele_cemail_guardian
            cmdheader += LDcommonFunctions.strsele_cDoorno_guardian
            cmdheader += LDcommonFunctions.strsele_cStreet_guardian
            cmdheader += LDcommonFunctions.strsele_cCity_guardian
            cmdheader += LDcommonFunctions.strsele_cPincode_guardian
            cmdheader += LDcommonFunctions.strsele_cOccupation_guardian
            cmdheader += LDcommonFunctions.strsele_cIncomeRange_guardian
            ' The select list ends at the guardian table's FROM fragment, and the filter added on
            ' the next line follows the same pattern as the nominee query.
            cmdheader += LDcommonFunctions.strfrom_CCM_GID_CUSTOMER_GUARDIAN
            cmdheader = cmdheader & LDcommonFunctions.stwhere_Null_delflg + LDcommonFunctions.stwhere_Nc_cus_id & ccomclno & "'"


            ' This branch is identical to the nominee one: a random clause is added, the text is
            ' logged and then encrypted before the fetch.
            If gcon.AuthSelect = "N" Then
                gcon.Random = Rnd()
                cmdheader += LDcommonFunctions.strsele_row_val + gcon.Random
                Logger.WriteLog(LogCategory.Debug, "AuthN" + cmdheader)
                cmdheader = CommonCryptoEngine.EncryptSql(cmdheader, "<SQL_ENCRYPTION_KEY>")
                Logger.WriteLog(LogCategory.Debug, "Enc" + cmdheader)
            End If
            Dim dtcom As DataTable = GetData(cmdheader, gcon.connectionString, gcon.connectionString, gcon._ApplicationSchema(0), strseria, gcon.AuthSelect)
            ' The DataTable is bound through its DefaultView, as in the nominee routine.
            grconnsdlguar.DataSource = dtcom.DefaultView
            ' These calls use the same plain column names as the nominee grid, such as "cName",
            ' even though the SQL fragments above carry the _guardian suffix.
            Call Change_Grid_names_property("cName", "grconnsdlguar")
            Call Change_Grid_names_property("cFathername", "grconnsdlguar")
            Call Change_Grid_names_property("dDob", "grconnsdlguar")
            Call Change_Grid_names_property("cPanno", "grconnsdlguar")
            Call Change_Grid_names_property("cMobile", "grconnsdlguar")
            Call Change_Grid_names_property("cemail", "grconnsdlguar")
            Call Change_Grid_names_property("cDoorno", "grconnsdlguar")
            Call Change_Grid_names_property("cStreet", "grconnsdlguar")
            Call Change_Grid_names_property("cCity", "grconnsdlguar")
            Call Change_Grid_names_property("cPincode", "grconnsdlguar")
            Call Change_Grid_names_property("cOccupation", "grconnsdlguar")
            Call Change_Grid_names_property("cIncomeRange", "grconnsdlguar")
            Call Change_Grid_names_property("Nc_ent_id", "grconnsdlguar")
            Call Change_Grid_names_property("eid", "grconnsdlguar")
            Call Change_Grid_names_property("ccomclno", "grconnsdlguar")

        Catch ex As Exception
            ' As in the nominee routine, the exception is handled here and not rethrown, so the
            ' guardian grid keeps its earlier binding on failure.
            gcon.HandleError(ex, Nothing)
        End Try


    End Sub

End Class
