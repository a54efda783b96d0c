' Loads lookup and grid data for a margin master form. Each method gets a query string from
' LdDalderiaCmn, runs it through Common.DataAccess.GetDataTable with the session and connection
' values, and binds the resulting DataTable to a grid or lookup editor. getInitialData and
' BindGetData share dtFirm and bind it to grConFirm. BindGetData then ticks CHKAUTH on firms found
' for a given security code and expiry date. The security-code lookup depends on the firm picked
' in chkCmbFirm and on flg_firmWiseMargin. Each method catches any exception and passes it to
' GetException with the form instead of rethrowing it.
Option Compare Text

#Region "Imports"
Imports CCMService.Common
Imports DevExpress.XtraEditors
Imports CCMService.Entity
Imports LdDalderia
Imports CCMService.Authentication
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid
Imports Oracle.ManagedDataAccess.Client
Imports System.Net.Http
Imports System.Security.Cryptography
Imports DevExpress.XtraCharts.Wizard
Imports DevExpress.XtraEditors.ButtonsPanelControl
Imports DevExpress.Utils.Menu
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraEditors.Repository
Imports CCMService.Report

#End Region
Partial Public Class FrmBravaNixsMVMMarginMaster
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' The checked combo shows FIRM_SNAME, but its EditValue is built from FIRM_NUMBER values, and
    ''' later methods pass that EditValue on as the firm filter.
    ''' </summary>
    Private Sub getInitialData()
        Try
            Dim strIndexNo As String = ""
            Dim strErrorMessage = ""

            strIndexNo = LdDalderiaCmn.getALLFirmnumber(DomainCode, 1, SessionIndex)
            dtFirm = Common.DataAccess.GetDataTable(strIndexNo, SessionID, ProgramID, ConnectionIndex(0), strErrorMessage, SessionIndex)

            grConFirm.DataSource = dtFirm

            With chkCmbFirm.Properties
                .DataSource = Common.DataAccess.GetDataTable(strIndexNo, SessionID, ProgramID, ConnectionIndex(0), strErrorMessage, SessionIndex)
                .DisplayMember = "FIRM_SNAME"
                .ValueMember = "FIRM_NUMBER"
            End With


        Catch ex As Exception
            GetException(ex, Me)
        End Try
    End Sub

    Private Sub BindcmbExchange()
        Try
            Dim strIndexNo As String = ""
            Dim strErrorMessage = ""
            ' Mode 1 is filtered by the checked firms' EditValue cast to String; the exchange code
            ' serves as both the shown text and the value.
            strIndexNo = LdDalderiaCmn.getBravaNixsMVMMarginMast(DomainCode, 1, "", "", CType(chkCmbFirm.EditValue, String), SessionIndex)

            With leexchange.Properties
                .DataSource = Common.DataAccess.GetDataTable(strIndexNo, SessionID, ProgramID, ConnectionIndex(0), strErrorMessage, SessionIndex)
                .DisplayMember = "IDM_EXCHANGE_CODE"
                .ValueMember = "IDM_EXCHANGE_CODE"
            End With
        Catch ex As Exception
            GetException(ex, Me)
        End Try
    End Sub

    Private Sub getBindSecurityCode()
        Try
            Dim strIndexNo As String = ""
            Dim strErrorMessage = ""

            ' The unfiltered mode-2 query is the default and is replaced only when the combo text
            ' is non-empty; under Option Compare Text that comparison ignores case.
            strIndexNo = LdDalderiaCmn.getBravaNixsMVMMarginMast(DomainCode, 2, "", "", "", SessionIndex)

            Dim strFirmnumber As String
            If chkCmbFirm.Text <> "" Then

                ' With flg_firmWiseMargin equal to constYes, the checked firm numbers are the
                ' filter; otherwise strFG_Number is. Commas become COMMA_SEP, so "F1,F2" turns
                ' into F1, COMMA_SEP, F2. strFG_Number is overwritten in place.
                Select Case flg_firmWiseMargin
                    Case constYes

                        strFirmnumber = String.Format("{0}", chkCmbFirm.EditValue.ToString().Replace(",", COMMA_SEP))
                        strIndexNo = LdDalderiaCmn.getBravaNixsMVMMarginMast(DomainCode, 2, "", "", strFirmnumber, SessionIndex)
                    Case Else

                        strFG_Number = String.Format("{0}", strFG_Number.ToString().Replace(",", COMMA_SEP))
                        strIndexNo = LdDalderiaCmn.getBravaNixsMVMMarginMast(DomainCode, 2, "", "", strFG_Number, SessionIndex)
                End Select
            End If


            ' dtSecurityType keeps one result table, while the lookup editor is bound to a table
            ' from a second run of the same query.
            dtSecurityType = Common.DataAccess.GetDataTable(strIndexNo, SessionID, ProgramID, ConnectionIndex(0), strErrorMessage, SessionIndex)

            With leSecurityCode.Properties
                .DataSource = Common.DataAccess.GetDataTable(strIndexNo, SessionID, ProgramID, ConnectionIndex(0), strErrorMessage, SessionIndex)
                .DisplayMember = "IDM_SECURITY_CODE"
                .ValueMember = "IDM_SECURITY_CODE"
            End With
        Catch ex As Exception
            GetException(ex, Me)
        End Try
    End Sub

    Private Sub BindFillDisplay()
        Try

            Dim strIndexNo As String = ""
            Dim strErrorMessage = ""
            ' Mode 3 takes no filters, and its result is kept in dtDisplay as well as being bound
            ' to dnFillDisplay.
            strIndexNo = LdDalderiaCmn.getBravaNixsMVMMarginMast(DomainCode, 3, "", "", "", SessionIndex)
            dtDisplay = Common.DataAccess.GetDataTable(strIndexNo, SessionID, ProgramID, ConnectionIndex(0), strErrorMessage, SessionIndex)
            dnFillDisplay.DataSource = dtDisplay
        Catch ex As Exception
            GetException(ex, Me)
        End Try
    End Sub

    Private Sub BindGridAllData()
        Try

            Dim strIndexNo As String = ""
            Dim strErrorMessage = ""
            ' Mode 4 takes no filters, and its result is bound straight to grConAllData without
            ' being kept in a field.
            strIndexNo = LdDalderiaCmn.getBravaNixsMVMMarginMast(DomainCode, 4, "", "", "", SessionIndex)
            grConAllData.DataSource = Common.DataAccess.GetDataTable(strIndexNo, SessionID, ProgramID, ConnectionIndex(0), strErrorMessage, SessionIndex)
        Catch ex As Exception
            GetException(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' Reloads dtFirm first, so any CHKAUTH marks from an earlier call are replaced by freshly
    ''' loaded values. Only a non-empty security code triggers the mode-5 query on expiry date and
    ''' security code.
    ''' </summary>
    Private Sub BindGetData(strSecurityCode As String, strExpiryDate As String, Optional strFirmnumer As String = Nothing)
        Try
            Dim strIndexNo As String = ""
            Dim strErrorMessage As String = ""
            Dim intIndex As Integer
            Dim dr As DataRow
            Dim query As IEnumerable(Of DataRow)

            strIndexNo = LdDalderiaCmn.getALLFirmnumber(DomainCode, 1, SessionIndex)
            dtFirm = Common.DataAccess.GetDataTable(strIndexNo, SessionID, ProgramID, ConnectionIndex(0), strErrorMessage, SessionIndex)

            grConFirm.DataSource = dtFirm


            If strSecurityCode <> "" Then
                Dim rep As RepositoryItemCheckEdit
                strIndexNo = ""
                strErrorMessage = ""
                strIndexNo = LdDalderiaCmn.getBravaNixsMVMMarginMast(DomainCode, 5, strExpiryDate, strSecurityCode, "", SessionIndex)
                dtStartDate = Common.DataAccess.GetDataTable(strIndexNo, SessionID, ProgramID, ConnectionIndex(0), strErrorMessage, SessionIndex)


                If Not dtStartDate Is Nothing Then
                    If dtStartDate.Rows.Count > 0 Then
                        For intIndex = 0 To dtStartDate.Rows.Count
                            rep = RepositoryItemCheckEdit1
                            ' The check editor stores decimal 1 and 0, so numeric CHKAUTH values
                            ' show as checked or unchecked; null shows unchecked.
                            rep.ValueChecked = 1D
                            rep.ValueUnchecked = 0D
                            rep.ValueGrayed = 0D
                            rep.NullStyle = DevExpress.XtraEditors.Controls.StyleIndeterminate.Unchecked
                            rep.NullText = "0"

                            ' The join selects the dtFirm rows themselves, so writing CHKAUTH
                            ' edits dtFirm directly. If dtStartDate holds firms A and C, only rows
                            ' A and C get 1.
                            query = From dr1 As DataRow In dtFirm.Rows
                                    Join dr2 In dtStartDate
                                    On dr1("FIRM_NUMBER") Equals dr2("FIRM_NUMBER")
                                    Select dr1

                            ' ToList materialises the join before any row is written.
                            For Each dr In query.ToList()
                                dr("CHKAUTH") = 1
                            Next

                            grConFirm.DataSource = dtFirm
                            grVwFirm.Columns("CHKAUTH").ColumnEdit = RepositoryItemCheckEdit1
                        Next

                        ' The combo text becomes the trimmed FIRM_SNAME of the first start-date
                        ' row.
                        chkCmbFirm.Text = dtStartDate.Rows(0)("FIRM_SNAME").ToString.Trim
                    End If


                End If
            End If

        Catch ex As Exception
            GetException(ex, Me)
        End Try
    End Sub

End Class
