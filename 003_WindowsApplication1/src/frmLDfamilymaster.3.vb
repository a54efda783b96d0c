' Drives a family master screen: it loads the family list into a grid and navigator, fills the
' detail controls and a segment grid for one family, and resets the form to a read-only browse
' view. Each query string comes from fam.getLDFamilyMaster with a mode number (1 for the list, 2
' for one family's details, 3 for its segments) and is run through ModuleLevel.FillDataTable.
' Disable_Children ties these steps together: it clears the controls, calls FillGridData and then
' fetch_Details_In_Controls for the first row, so the list must be loaded before details are
' fetched. Option Compare Text makes the string comparisons in this file case-insensitive.
Option Compare Text

Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls
Imports System.Data
Imports System.Data.Common
Imports TORVEDOR
Imports CCMService.CCMConvert
Imports CCMService.Common

Partial Public Class frmLDfamilymaster
    Inherits DevExpress.XtraEditors.XtraForm
    Implements IMenuDetails

    ''' <summary>
    ''' Supplies the query strings for the family and branch lookups, which the callers pass on to
    ''' ModuleLevel.FillDataTable or ConvertDatatableToArrayList.
    ''' </summary>
    Dim fam As TORVEDOR.clsLdmasterdetails

    ''' <summary>
    ''' Holds the family list that FillGridData loads and Disable_Children reads; the first column
    ''' of its first row is the key used to show details.
    ''' </summary>
    Dim dataTable_Data As DataTable
    Dim dt_Branch As DataTable
    Dim dt_Product As DataTable

    Dim LDcom As LDcommonFunctions
    Dim CCMTTC As CCMToolTipCtrl
    ''' <summary>
    ''' Reset to an empty string each time Disable_Children returns the form to browse mode.
    ''' </summary>
    Dim Xma_fields As String

    Private Event FormEvent1 As FormEvent1Handler
    Private Event FormEvent2 As FormEvent2Handler
    Private Event FormEvent3 As FormEvent3Handler
    Private Event FormEvent4 As FormEvent4Handler

    ''' <summary>
    ''' Gives each working field a fresh object, so the tables have a value before any query
    ''' replaces them.
    ''' </summary>
    Private Sub InitializeMembers()
        ldtoolbar = New LDToolBar
        dataTable_Data = New DataTable
        dt_Branch = New DataTable
        dt_Product = New DataTable
        LDcom = New LDcommonFunctions
        CCMTTC = New CCMToolTipCtrl
    End Sub

    ''' <summary>
    ''' Loads the full family list (mode 1, no key or action) and binds the same DefaultView to both
    ''' the navigator and the grid, so they work on one row set. With zero rows nothing is rebound,
    ''' and the controls keep whatever source they already had. Column auto-width is turned off
    ''' before FormatGridView lays out the columns.
    ''' </summary>
    Private Sub FillGridData()
        Try
            Dim Xma As String = ""
            Dim Xma_query As String = fam.getLDFamilyMaster(ApplicationCode, 1, "", "", DBType)
            dataTable_Data = ModuleLevel.FillDataTable(Xma_query, constr, ProviderName, ConnectionParams(0), Xma, DBType)
            If dataTable_Data.Rows.Count > 0 Then
                DNFillDisplay.DataSource = dataTable_Data.DefaultView
                grConfamily.DataSource = dataTable_Data.DefaultView
                grVwfamily.OptionsView.ColumnAutoWidth = False
                FormatGridView(grVwfamily)
            End If
        Catch ex As Exception
            HandleException(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' Fills each detail control from the first row returned for the given family key, then loads
    ''' that family's segment rows into the second grid. A Nothing Action is turned into an empty
    ''' string before it goes into the mode 2 query. Any exception, such as CDbl on an empty flag,
    ''' goes to HandleException, and the controls after that point keep their old values.
    ''' </summary>
    Private Sub fetch_Details_In_Controls(ByVal selectedRowIndex As String, Optional ByVal Action As String = Nothing)
        Try
            Dim dataTable_FetchData As New DataTable
            Dim Ld As New DataTable
            Dim Xma_query As String = String.Empty
            Dim Xma As String = String.Empty
            If IsNothing(Action) = True Then
                Action = ""
            End If
            Xma_query = fam.getLDFamilyMaster(ApplicationCode, 2, selectedRowIndex, Action, DBType)
            dataTable_FetchData = ModuleLevel.FillDataTable(Xma_query, constr, ProviderName, ConnectionParams(0), Xma, DBType)
            If Not dataTable_FetchData Is Nothing Then
                If dataTable_FetchData.Rows.Count > 0 Then

                    ctxtfamilycode.Text = dataTable_FetchData.Rows(0).Item(Cadmus.familymaster).ToString()
                    ctxtfamilyname.Text = dataTable_FetchData.Rows(0).Item(Cadmus.familyname).ToString()
                    ctxtfamilyadd1.Text = dataTable_FetchData.Rows(0).Item(Cadmus.XMA_CONTACTADDRESS1).ToString()
                    ctxtfamilyadd2.Text = dataTable_FetchData.Rows(0).Item(Cadmus.XMA_CONTACTADDRESS2).ToString()
                    ctxtfamilyadd3.Text = dataTable_FetchData.Rows(0).Item(Cadmus.XMA_CONTACTADDRESS3).ToString()
                    ctxtfamilycity.Text = dataTable_FetchData.Rows(0).Item(CommonBOField.XMA_CONTACTCITY).ToString()
                    ntxtfamilypin.Text = dataTable_FetchData.Rows(0).Item(Cadmus.XMA_CONTACTPINCODE).ToString()
                    ctxtfamilycountry.Text = dataTable_FetchData.Rows(0).Item(Cadmus.XMA_CONTACTCOUNTRY).ToString()
                    ctxtfamilystate.Text = dataTable_FetchData.Rows(0).Item(Cadmus.familystate).ToString()
                    ctxtfamilyinterestac.Text = dataTable_FetchData.Rows(0).Item(Cadmus.INTEREST_ACC_CODE).ToString()
                    ctxtfamilyomgeoacronym.Text = dataTable_FetchData.Rows(0).Item(Cadmus.OMGEO_ACRONYM).ToString()
                    ' CDbl turns the stored flag text into a number; 0 gives Unchecked, and any
                    ' other value, such as 1 or 2, gives Checked.
                    If CDbl(dataTable_FetchData.Rows(0).Item(Cadmus.XMA_INSTITUTIONFLAG).ToString()) = 0 Then
                        chkinstitution.CheckState = CheckState.Unchecked
                    Else
                        chkinstitution.CheckState = CheckState.Checked
                    End If
                    leldfirmname.Text = dataTable_FetchData.Rows(0).Item(Cadmus.firm_name).ToString().Trim()
                    leldfirmname.EditValue = dataTable_FetchData.Rows(0).Item(Cadmus.XMA_FIRM_CODE).ToString()
                    lebranchcode.EditValue = dataTable_FetchData.Rows(0).Item(Cadmus.XMA_FAMILY_BRANCHCODE).ToString()
                    lebranchcode.Text = dataTable_FetchData.Rows(0).Item(Cadmus.XMA_FAMILY_BRANCHCODE).ToString()
                    ' Val turns the text into a number that is then taken as a CheckState: 0 is
                    ' Unchecked, 1 is Checked and 2 is Indeterminate. Val of an empty string is 0,
                    ' so a blank column leaves the box unchecked.
                    chkblockfamily.CheckState = Val(dataTable_FetchData.Rows(0).Item(Cadmus.XMA_FAMILYBLOCK).ToString())
                    chkomgeoctm.CheckState = Val(dataTable_FetchData.Rows(0).Item(Cadmus.XMA_facilityblock).ToString())
                    ctxtAtlasID.Text = dataTable_FetchData.Rows(0).Item(Cadmus.XMA_ATLAS_ID).ToString()
                    leDomocile.EditValue = dataTable_FetchData.Rows(0).Item(Cadmus.XMA_DOMICILE).ToString()
                    chkOPTOutflag.CheckState = Val(dataTable_FetchData.Rows(0).Item(Cadmus.XMA_OPT_OUT).ToString())
                    ctxtEmailID.Text = dataTable_FetchData.Rows(0).Item(CommonBOField.EMAIL).ToString()
                    ctxtFaxnumber.Text = dataTable_FetchData.Rows(0).Item(Cadmus.XMA_FAX_NUMBER).ToString()
                    If CDbl(dataTable_FetchData.Rows(0).Item(Cadmus.XMA_ACTIVE).ToString()) = 0 Then
                        chkActive.CheckState = CheckState.Unchecked
                    Else
                        chkActive.CheckState = CheckState.Checked
                    End If
                    leStatusType.EditValue = dataTable_FetchData.Rows(0).Item(Cadmus.XMA_STATUSTYPE).ToString().Trim()
                    leStatusType.Text = dataTable_FetchData.Rows(0).Item(Cadmus.XMA_STATUSTYPE).ToString().Trim()
                    ctxtBrokPaidAc.Text = dataTable_FetchData.Rows(0).Item(Cadmus.XMA_BROKERAGE_PAID_ACCOUNT).ToString()
                    ctxtFundDepositAc.Text = dataTable_FetchData.Rows(0).Item(Cadmus.XMA_FND_DEPOS_ACC).ToString()
                    ctxtSharedDepositAc.Text = dataTable_FetchData.Rows(0).Item(Cadmus.XMA_SHARED_DEPOSIT_ACCOUNT).ToString()
                    ctxtMasterFranchise.Text = dataTable_FetchData.Rows(0).Item(Cadmus.XMA_MASTERFRANCHISE).ToString()
                    ctxtGSTno.Text = dataTable_FetchData.Rows(0).Item(Cadmus.XMA_GST_NO).ToString()
                    ctxtRemark.Text = dataTable_FetchData.Rows(0).Item(Cadmus.REMARKS).ToString()
                    ' An empty date is copied as it is. Otherwise Substring(1, 10) drops the first
                    ' character and keeps the next ten, so the value must be at least 11
                    ' characters long or Substring throws.
                    If dataTable_FetchData.Rows(0).Item(Cadmus.XMA_DATESTART).ToString() = "" Then
                        dtOpeningDate.Text = dataTable_FetchData.Rows(0).Item(Cadmus.XMA_DATESTART).ToString()
                    Else
                        dtOpeningDate.Text = dataTable_FetchData.Rows(0).Item(Cadmus.XMA_DATESTART).ToString().Substring(1, 10)
                    End If
                    If dataTable_FetchData.Rows(0).Item(Cadmus.XMA_DATEEND).ToString() = "" Then
                        dtClosingDate.Text = dataTable_FetchData.Rows(0).Item(Cadmus.XMA_DATEEND).ToString()
                    Else
                        dtClosingDate.Text = dataTable_FetchData.Rows(0).Item(Cadmus.XMA_DATEEND).ToString().Substring(1, 10)
                    End If
                    ctxtPanNo.Text = dataTable_FetchData.Rows(0).Item(Cadmus.PanNo).ToString()
                    ' The segment query is keyed by the family and by the firm code just written
                    ' into leldfirmname.EditValue, so that assignment has to stay above this call.
                    Xma_query = fam.getLDFamilyMaster(ApplicationCode, 3, selectedRowIndex, leldfirmname.EditValue, DBType)
                    Ld = ModuleLevel.FillDataTable(Xma_query, constr, ProviderName, ConnectionParams(0), Xma, DBType)
                    ' When no segment rows come back, the grid is bound to the empty view so it
                    ' shows nothing.
                    If Not Ld Is Nothing Then
                        If Ld.Rows.Count > 0 Then
                            grconldsegmentinformation.DataSource = Ld.DefaultView
                            FormatGridView(grVwldsegmentinformation)
                        Else
                            grconldsegmentinformation.DataSource = Ld.DefaultView
                        End If
                    End If
                End If
            End If

            ' Runs whether or not a row was found, so the active box is left disabled after each
            ' fetch.
            chkActive.Enabled = False
            Ld = Nothing
            dataTable_FetchData = Nothing
        Catch ex As Exception
            HandleException(ex, Me)
        End Try

    End Sub

    ''' <summary>
    ''' Puts the form back into browse mode. It clears and locks the controls through LDcom, turns
    ''' off only the Save menu item while enabling the rest, then reloads the list and shows the
    ''' first family. The caption test is case-insensitive because of Option Compare Text.
    ''' </summary>
    Private Sub Disable_Children()
        Try
            Dim MenuItem As Object
            Xma_fields = ""
            LDcom.LD_ClearControls(Me)
            LDcom.LD_EnableChange(Me, False)
            For Each MenuItem In brMainMenu.Items
                If MenuItem.Caption = "Save" Then
                    MenuItem.Enabled = False
                Else
                    MenuItem.Enabled = True
                End If
            Next

            FillGridData()
            If dataTable_Data.Rows.Count > 0 Then
                DNFillDisplay.Enabled = True
                ' Column 0 of the first list row serves as the family key for the detail fetch;
                ' with an empty list, the detail controls stay cleared.
                fetch_Details_In_Controls(dataTable_Data.Rows(0).Item(0).ToString)
            End If

            ' Both grids are made read-only at the end, after the reload and the detail fetch have
            ' rebound them.
            grVwfamily.OptionsBehavior.Editable = False
            grVwldsegmentinformation.OptionsBehavior.Editable = False
        Catch ex As Exception
            HandleException(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' Rebuilds the DPID drop-down from a mode 6 branch query. The old items are cleared first,
    ''' then the query string is handed to ConvertDatatableToArrayList, and the resulting list
    ''' becomes the data source.
    ''' </summary>
    Public Sub FillDPID()
        Try
            ccboDPID.Properties.Items.Clear()
            Dim Xma_Str As String = fam.getLDBranchMaster(ApplicationCode, 6, "", "", "", "", DBType)
            ccboDPID.Properties.DataSource = ConvertDatatableToArrayList(Xma_Str, DBType)
        Catch ex As Exception
            HandleException(ex, Me)
        End Try
    End Sub

End Class
