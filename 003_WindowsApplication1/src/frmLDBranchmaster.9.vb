' Supports the branch master form: it resets the form to a read-only view, fills the DP ID combo,
' checks branch and regional codes against the database, and binds the city and country lookups on
' first use. Query text comes from ObjLdmaster.getLDBranchMaster or getLDStatecitycountry, where a
' numeric mode picks the query. The text then runs through objclsconn or LD_ReturnDataTable with
' the shared global connection settings. Each Sub and Function here hands exceptions to
' ModuleERPFunctions.FillException instead of letting them propagate. Option Compare Text makes
' string comparisons case-insensitive, so the toolbar caption test also matches "edit" or "EDIT".
Option Compare Text
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.Utils
Imports DevExpress.DXperience.Demos
Imports System.IO.Compression
Partial Public Class frmLDBranchmaster
    Inherits DevExpress.XtraEditors.XtraForm
    Implements IMenuDetails

#Region "Global Variable"
    ''' <summary>
    ''' Builds the SQL text that the other routines execute; it is never executed here directly.
    ''' </summary>
    Dim ObjLdmaster As TORVEDOR.clsLdmasterdetails
    Dim objclsconn As LDconnection
    Dim objclsFunctions As LDcommonFunctions
    ''' <summary>
    ''' LD_cmdcancel passes the first column of this table's first row to LD_LOADBRANCH.
    ''' </summary>
    Dim tmpFirmName As System.Data.DataTable
    Dim tmpUserName As String
#End Region

#Region "Custom Sub"


    ''' <summary>
    ''' Returns the form to its idle state: fields cleared and locked, grids read-only, and the
    ''' first firm's branches reloaded.
    ''' </summary>
    Private Sub LD_cmdcancel()
        Try
            tmpUserName = ""

            objclsFunctions.LD_ClearControls(Me)
            objclsFunctions.LD_EnableChange(Me, False)
            ' After this loop every toolbar item is enabled except the one captioned Edit, which
            ' stays disabled until something re-enables it.
            For Each rsttool In Me.brMainMenu.Items
                If rsttool.Caption = "Edit" Then
                    rsttool.Enabled = False
                Else
                    rsttool.Enabled = True
                End If
            Next
            LD_FILLDPID()
            chkSaveToCDSL.CheckState = CheckState.Unchecked
            chkSaveToNSDL.CheckState = CheckState.Unchecked
            ' With no firm rows, DNFillDisplay keeps its current state and no branch list is
            ' loaded.
            If tmpFirmName.Rows.Count > 0 Then
                DNFillDisplay.Enabled = True
                LD_LOADBRANCH(tmpFirmName.Rows(0).Item(0).ToString, Nothing)
            End If
            grvwldfirmname.OptionsBehavior.Editable = False
            grvwldbranchdetails.OptionsBehavior.Editable = False

        Catch ex As Exception
            ModuleERPFunctions.FillException(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' Rebuilds the DP ID combo from query mode 6, so previous items never survive a refill.
    ''' </summary>
    Sub FillDPID()
        Try
            ccboDPID.Properties.Items.Clear()
            Dim Sql As String = ""
            Dim reader As Oracle.ManagedDataAccess.Client.OracleDataReader
            Dim Sql_ParamList As String = ""
            Sql_ParamList = ""
            Sql = ObjLdmaster.getLDBranchMaster(gCnt, 6, "", "", "", "", gConnID)
            reader = objclsconn.LD_DataReader(Sql, gDbFlag, gDatabaseType, _
                                              gCommandTypes(0), Sql_ParamList, Nothing, gConnID)

            ' A null reader and an empty result both leave the combo empty; in those cases the
            ' font below is not applied either.
            If reader Is Nothing = True Then
                Exit Sub
            End If

            If reader.HasRows = False Then
                reader.Close()
                Exit Sub
            End If
            With reader
                Do While .Read
                    ' A null HBrDpid is added as an empty string, so the combo can hold blank and
                    ' duplicate entries exactly as the query returns them.
                    ccboDPID.Properties.Items.Add(IIf(IsDBNull(reader("HBrDpid")), "", reader("HBrDpid")))
                Loop
            End With
            reader.Close()
            ccboDPID.Properties.Appearance.Font = New Font("Cambria", 7.8, Drawing.FontStyle.Regular, _
                                                            GraphicsUnit.Point, CByte(0))
        Catch ex As Exception
            ModuleERPFunctions.FillException(ex, Me)
        End Try
    End Sub
    ''' <summary>
    ''' Works as an existence check: it returns True only when query mode 5 finds at least one row
    ''' for the typed branch code and CheckCode.
    ''' </summary>
    Private Function LD_BranchCode(ByVal CheckCode As String) As Boolean
        Try
            ' Set first so that a null table, an empty result or a caught exception all return
            ' False.
            LD_BranchCode = False
            Dim sele As String = ""
            Dim tmpdt As System.Data.DataTable
            Dim Sql_ParamList As String = ""

            sele = ObjLdmaster.getLDBranchMaster(gCnt, 5, ctxtbranchcode.Text, "", CheckCode, "", gConnID)
            tmpdt = LD_ReturnDataTable(sele, gDbFlag, gDatabaseType, gCommandTypes(0), _
                                       Sql_ParamList, gConnID)
            If Not tmpdt Is Nothing Then
                If tmpdt.Rows.Count > 0 Then
                    LD_BranchCode = True
                    Exit Function
                End If
                tmpdt = Nothing
            Else
                LD_BranchCode = False
                Exit Function
            End If
        Catch ex As Exception
            ModuleERPFunctions.FillException(ex, Me)
        End Try
    End Function
    ''' <summary>
    ''' Uses the opposite sense from LD_BranchCode: it returns True only when query mode 3 finds
    ''' zero rows for CheckCode and the trimmed regional code.
    ''' </summary>
    Private Function LD_Regionalcode(ByVal CheckCode As String) As Boolean
        Try
            LD_Regionalcode = False
            Dim tmpdt As DataTable
            Dim sele As String = ""
            Dim Sql_ParamList As String = ""
            sele = ObjLdmaster.getLDBranchMaster(gCnt, 3, "", "", CheckCode, leregionalcode.Text.Trim, gConnID)
            tmpdt = LD_ReturnDataTable(sele, gDbFlag, gDatabaseType, gCommandTypes(0), _
                                       Sql_ParamList, gConnID)
            ' A null table returns False, so a failed query reads the same as a code that is
            ' already taken.
            If Not tmpdt Is Nothing Then
                If tmpdt.Rows.Count = 0 Then
                    LD_Regionalcode = True
                    Exit Function
                End If
                tmpdt = Nothing
            Else
                LD_Regionalcode = False
                Exit Function
            End If
        Catch ex As Exception
            ModuleERPFunctions.FillException(ex, Me)
        End Try
    End Function
#End Region
    ''' <summary>
    ''' Links this form to its MDI menu button through the IMenuDetails interface.
    ''' </summary>
    Public ReadOnly Property Menu() As DevExpress.XtraBars.BarButtonItem Implements IMenuDetails.Menu
        Get
            Return fmMDI.mnuldbranchmaster
        End Get
    End Property
#Region "cbo"
    ''' <summary>
    ''' Binds the data only while DataSource is still Nothing, so a recreated handle does not query
    ''' again or add a second column.
    ''' </summary>
    Private Sub leCity_HandleCreated(ByVal sender As Object, ByVal e As System.EventArgs) Handles leCity.HandleCreated
        Dim Sql As String = ""
        Dim Sql_Paramlist As String = ""
        Try
            ' sender is typed Object, so these Properties calls resolve late-bound at run time.
            If sender.Properties.DataSource Is Nothing Then
                Sql = ObjLdmaster.getLDStatecitycountry(gCnt, 1, gConnID)
                With sender
                    .Properties.DataSource = LD_ReturnDataTable(Sql, gDbFlag, gDatabaseType, gCommandTypes(0), _
                                                                Sql_Paramlist, gConnID).DefaultView
                    .Properties.ShowFooter = False
                    .Properties.SearchMode = SearchMode.AutoComplete
                    .Properties.ShowDropDown = ShowDropDown.Never
                    .Properties.CloseUpKey = New KeyShortcut(Keys.Space)
                    .Properties.Columns.Add(New LookUpColumnInfo("HCityName", 20, "HCityName"))
                    ' Display and value members are both HCityName, so EditValue holds the city
                    ' name itself rather than a key.
                    .Properties.DisplayMember = "HCityName"
                    .Properties.ValueMember = "HCityName"
                    .Properties.TextEditStyle = TextEditStyles.HideTextEditor
                End With
            End If
        Catch ex As Exception
            ModuleERPFunctions.FillException(ex, Me)
        End Try
    End Sub
    ''' <summary>
    ''' Same lazy binding as the city lookup, using query mode 2 and showing HCountrynm under the
    ''' caption Country.
    ''' </summary>
    Private Sub leCountry_HandleCreated(ByVal sender As Object, ByVal e As System.EventArgs) Handles leCountry.HandleCreated
        Dim Sql As String = ""
        Dim Sql_Paramlist As String = ""
        Try
            If sender.Properties.DataSource Is Nothing Then
                Sql = ObjLdmaster.getLDStatecitycountry(gCnt, 2, gConnID)
                With sender
                    .Properties.DataSource = LD_ReturnDataTable(Sql, gDbFlag, gDatabaseType, gCommandTypes(0), _
                                                                Sql_Paramlist, gConnID).DefaultView
                    .Properties.ShowFooter = False
                    .Properties.SearchMode = SearchMode.AutoComplete
                    .Properties.ShowDropDown = ShowDropDown.Never
                    .Properties.CloseUpKey = New KeyShortcut(Keys.Space)
                    .Properties.Columns.Add(New LookUpColumnInfo("HCountrynm", 20, "Country"))
                    .Properties.DisplayMember = "HCountrynm"
                    .Properties.ValueMember = "HCountrynm"
                    .Properties.TextEditStyle = TextEditStyles.HideTextEditor
                End With
            End If
        Catch ex As Exception
            ModuleERPFunctions.FillException(ex, Me)
        End Try
    End Sub
#End Region
End Class
