' Lets the user pick an institutional client from a browse dialog, then loads that client's
' details and fills a grid with rows for the selected id and the chosen firm; it also puts the
' form into change mode and handles closing. Each lookup query is built as text and, when the
' backend is SQL, gets a random suffix and is encrypted before it is sent. ldShowList calls
' ldGetClientDetails, then ldFillGridValues with the form-level lnselectedid, then locks the
' client fields. ldObj and ldToolBar must be set before change mode runs, and closing sets them to
' Nothing. Option Compare Text makes every string "=" here case-insensitive.
Option Compare Text

Imports System.Data.OleDb
Imports DevExpress.Office
Imports DevExpress.XtraBars
Imports DevExpress.XtraEditors
Imports CCMService.Common
Imports System.Data.SqlClient
Imports Oracle.ManagedDataAccess.Client
Imports DevExpress.XtraSpreadsheet.Model

Partial Public Class frmInstitutionalClient
    Inherits DevExpress.XtraEditors.XtraForm

#Region "Variable Declaration"

    ''' <summary>
    ''' Set to Nothing on close together with ldObj and ldToolBar.
    ''' </summary>
    Dim ldtFileTable As DataTable
    Dim ldToolBar As LDToolBar
    Dim ldObj As LDcommonFunctions
    ''' <summary>
    ''' Set True only when the user confirms closing.
    ''' </summary>
    Dim pbCloseFlag As Boolean
    ''' <summary>
    ''' Holds the current screen mode; change mode stores lcmode_Change here.
    ''' </summary>
    Dim p_lcLDmode As String
    ''' <summary>
    ''' ldShowList passes this field to ldFillGridValues after ldGetClientDetails has run; inside
    ''' ldFillGridValues the parameter of the same name hides it.
    ''' </summary>
    Dim lnselectedid As Integer
    Dim pbClientMaintenance As Boolean

    Private Event ClientSelected As ClientSelectedHandler

    Private Property ccomclno As String
    Private Property lcClientcode As String
#End Region

#Region "Custom Method"

    ''' <summary>
    ''' Lists active master records (LDSTATUS 'A', LDTYPE 18) in the common browse dialog and loads
    ''' the one the user picks.
    ''' </summary>
    Private Sub ldShowList() Handles Me.ldShowListRequested
        Dim ldbrowse As FrmCommonBrowse = New FrmCommonBrowse
        Dim lcQuery As String = ""
        Dim lcvalues As String = ""
        Try
            lcQuery = ""
            lcQuery += CCMService.Common.Constants.csqlInstitutionSelect
            lcQuery += " FROM LMMLDMASTERM " & vbNewLine
            lcQuery += " WHERE LDSTATUS = 'A' " & vbNewLine
            lcQuery += "	AND LDTYPE = 18 " & vbNewLine
            ' The trader restriction is added only for a common firm; other firm types see every
            ' matching record.
            If gnFirmType = FirmType.CommonFirm Then
                lcQuery += GetTraderWhere(CCMService.Common.Constants.csqlTraderColumn, CCMService.Common.Constants.csqlTraderCode)
            End If
            ' For SQL the separator and a Rnd value are appended, so the same query gives
            ' different text each time before encryption; both the plain and encrypted text are
            ' logged at level 5.
            If gccdbfile = CCMService.Common.Constants.gcSQL Then
                gcRandomNo = CStr(Rnd())
                lcQuery = lcQuery & CCMService.Common.Constants.gcRandomSeparator & gcRandomNo
                Logger.WriteLog(5, "lcQuery- " & lcQuery)
                lcQuery = CCMService.Common.CommonCryptoEngine.EncryptSql(lcQuery, CCMService.Common.Constants.gcQueryEncryptKey)
                Logger.WriteLog(5, "lcQuery encrypted- " & lcQuery)
            End If
            With ldbrowse
                .pcBrowFormCap = gsMasterSearch + gsClientCode
                .Height = 348
                .pcBrowQuery = lcQuery
                .pcBrowseInputString = CCMService.Common.Constants.CsqlInstitutionnamefiles
                .ShowDialog(Me)
                ' An empty return string means nothing was chosen, and the form is left as it was.
                If ldbrowse.pcBrowRetString = "" Then
                    Exit Sub
                End If
            End With
            ' Details first, then the grid, then the lock, so the grid uses the id current after
            ' the details load.
            ldGetClientDetails(ldbrowse.pcBrowRetString)
            ldFillGridValues(lnselectedid)
            ldLockClientFields()
            chkldSTTtax.Enabled = False
        Catch ex As Exception
            HandleError(ex, Me)
        End Try
    End Sub
#End Region

#Region "Boilerplate Code"

    ''' <summary>
    ''' Switches to change mode: the toolbar is set for changing, the key client fields stay locked
    ''' and only the grid becomes editable.
    ''' </summary>
    Private Sub ldChangeDocument() Handles Me.ldChangeRequested
        Dim lsnostring As String = ""
        Dim lsvalue As String = ""
        Try
            p_lcLDmode = lcmode_Change
            ldObj.LD_EnableChange(Me, True)
            ldToolBar.LD_EnableDisableToolBar(brMainMenu, lcmode_Change)
            ' Runs after LD_EnableDisableToolBar so that Save and Back stay disabled whatever that
            ' call set; captions are compared without regard to case.
            For Each brresult As Object In brMainMenu.Items
                If brresult.Caption = "Save" Or brresult.Caption = "Back" Then brresult.Enabled = False
            Next
            leldAcType.Enabled = False
            CtxtldClientcode.Enabled = False
            ctxtLDcode.Enabled = False
            ctxtldClientname.Enabled = False
            GrvwInstitutional.OptionsBehavior.ReadOnly = False
            btnTransmitInLD.Enabled = False
        Catch ex As Exception
            HandleError(ex, Me)
        End Try
    End Sub

    Private Sub ldCommonClose() Handles Me.ldCloseRequested
        Try

            ' Any answer but Yes returns with the form still open.
            If DevExpress.XtraEditors.XtraMessageBox.Show(CCMService.Common.Constants.strCommonClose, gsProjectName & CCMService.Common.Constants.strexit & Me.Text, MessageBoxButtons.YesNo, MessageBoxIcon.Question) = System.Windows.Forms.DialogResult.Yes Then
                pbCloseFlag = True
                pbClientMaintenance = True
                ' Turns the main menu items back on.
                With frmMenu
                    .mnucompparameter.Enabled = True
                    .mnCompany.Enabled = True
                    .mnumandatory.Enabled = True
                    .mnuResetDisplay.Enabled = True
                    .mnudpmodification.Enabled = True
                    .mnuInstitutionalClient.Enabled = True
                End With
                ldObj = Nothing
                ldToolBar = Nothing
                ldtFileTable = Nothing
                GC.Collect()
                GC.SuppressFinalize(Me)
                ' The form is disposed and closed before the shared gcConn connection is disposed.
                Me.Dispose(True)
                Me.Close()
                gcConn.Dispose()
            Else
                Exit Sub
            End If
        Catch ex As Exception
            HandleError(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' Fills the institutional grid with rows for the given id and the firm chosen in leldfirmname.
    ''' </summary>
    Private Sub ldFillGridValues(ByVal lnselectedid As Integer)
        Dim lcQuery As String = ""
        Dim lcstringtowrite As String = ""
        Dim lcrecords As String = ""
        Dim lcfieldsize As String = ""
        Dim lncount As Integer = 0
        Dim lcapp As Integer = 0
        Dim ldtSearchResults As New DataTable
        ' Both branches build the same select and union, but the else branch uses the trader join,
        ' trader app clauses and a trader where clause where the first uses the plain join and a
        ' group-by.
        If gcCdbHead(16) = CCMService.Common.Constants.gcfirm Then
            lcQuery = ""
            lcQuery += CCMService.Common.Constants.cSqlSelectc161
            lcQuery += CCMService.Common.Constants.csqlSelectcColsc161
            lcQuery += CCMService.Common.Constants.csqlSelectcCols2c161
            lcQuery += CCMService.Common.Constants.csqlSelectcCols3c161
            lcQuery += CCMService.Common.Constants.csqlSelectcFromc161
            lcQuery += CCMService.Common.Constants.csqlSelectcJoinc161
            ' The id is written followed by a closing quote, so it is compared as a quoted
            ' literal; for id 42 the text ends "42'".
            lcQuery += CCMService.Common.Constants.csqlSelectcWhereIdc161 & CType(lnselectedid, String) & "'" & vbNewLine
            ' Single quotes in the firm value are doubled before it is embedded, so O'Neil becomes
            ' O''Neil.
            lcQuery += " and C16APPID='" & leldfirmname.EditValue.ToString.Replace("'", "''") & "'" & vbNewLine
            lcQuery += CCMService.Common.Constants.csqlSelectcEndc161
            lcQuery += CCMService.Common.Constants.csqlSelectcAppc161
            lcQuery += CCMService.Common.Constants.csqlSelectcApp2c161
            lcQuery += CCMService.Common.Constants.csqlSelectcDatesByc161
            lcQuery += CCMService.Common.Constants.csqlSelectcTypeByc161
            lcQuery += CCMService.Common.Constants.csqlSelectcGroupByc161
            lcQuery += CCMService.Common.Constants.csqlSelectcAppIdc161 & leldfirmname.EditValue.ToString.Replace("'", "''") & "'" & vbNewLine
            lcQuery += CCMService.Common.Constants.csqlSelectcUnionc161
            lcQuery += CCMService.Common.Constants.csqlSelectcUnionFromc161
            ' The sort clause repeats the id and firm filter and ends without a line break.
            lcQuery += CCMService.Common.Constants.csqlSelectcSortByc161 & CType(lnselectedid, String) & " and C16APPID='" & leldfirmname.EditValue.ToString.Replace("'", "''") & "' "
        Else
            lcQuery = ""
            lcQuery += CCMService.Common.Constants.cSqlSelectc161
            lcQuery += CCMService.Common.Constants.csqlSelectcColsc161
            lcQuery += CCMService.Common.Constants.csqlSelectcCols2c161
            lcQuery += CCMService.Common.Constants.csqlSelectcCols3c161
            lcQuery += CCMService.Common.Constants.csqlSelectcFromc161
            lcQuery += CCMService.Common.Constants.csqlSelectcTraderJoinc161
            lcQuery += CCMService.Common.Constants.csqlSelectcWhereIdc161 & CType(lnselectedid, String) & "'" & vbNewLine
            lcQuery += " and C16APPID='" & leldfirmname.EditValue.ToString.Replace("'", "''") & "'" & vbNewLine
            lcQuery += CCMService.Common.Constants.csqlSelectcEndc161
            lcQuery += CCMService.Common.Constants.csqlSelectcTraderAppc161
            lcQuery += CCMService.Common.Constants.csqlSelectcTraderApp2c161
            lcQuery += CCMService.Common.Constants.csqlSelectcDatesByc161
            lcQuery += CCMService.Common.Constants.csqlSelectcTypeByc161
            lcQuery += CCMService.Common.Constants.csqlSelectcTraderWherec161
            lcQuery += CCMService.Common.Constants.csqlSelectcAppIdc161 & leldfirmname.EditValue.ToString.Replace("'", "''") & "'" & vbNewLine
            lcQuery += CCMService.Common.Constants.csqlSelectcUnionc161
            lcQuery += CCMService.Common.Constants.csqlSelectcUnionFromc161
            lcQuery += CCMService.Common.Constants.csqlSelectcSortByc161 & CType(lnselectedid, String) & " and C16APPID='" & leldfirmname.EditValue.ToString.Replace("'", "''") & "' "
        End If
        ' Same suffix-and-encrypt step as in ldShowList, done only for the SQL backend.
        If gccdbfile = CCMService.Common.Constants.gcSQL Then
            gcRandomNo = CStr(Rnd())
            lcQuery = lcQuery & CCMService.Common.Constants.gcRandomSeparator & gcRandomNo
            Logger.WriteLog(5, "lcQuery- " & lcQuery)
            lcQuery = CCMService.Common.CommonCryptoEngine.EncryptSql(lcQuery, CCMService.Common.Constants.gcQueryEncryptKey)
            Logger.WriteLog(5, "lcQuery encrypted- " & lcQuery)
        End If
        ' Runs the query with the current query type, user and the first server; lcstringtowrite
        ' is passed empty.
        ldtSearchResults = ldGetDataTable(lcQuery, gcQueryType, gcUserID, gcServer(0), lcstringtowrite, gccdbfile)
        If Not ldtSearchResults Is Nothing Then
            ' With no rows or no table, the grid is cleared so no earlier client's rows remain.
            GrConInstitutional.DataSource = ldtSearchResults.DefaultView
            ' Columns are only fitted when there are rows to size them by.
            If ldtSearchResults.Rows.Count > 0 Then GrvwInstitutional.BestFitColumns()
        Else
            GrConInstitutional.DataSource = Nothing
        End If
    End Sub

#End Region

End Class
