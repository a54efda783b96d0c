' Builds the data-entry screen for an EContDietRequest and checks its segment and commodity grids.
' InitializeView runs the five lookup loaders, creates the request object and then binds the
' editors to it, so Entity is Nothing until it has run. Each loader follows one pattern: build a
' SELECT, and when gsEncryptQuery is 1, append a random comment, log the text and encrypt it. It
' then fetches a DataTable through GetTableByQuery and attaches it to a lookup editor. The two
' grid validators scan every row and stop at the first empty required cell, showing a tooltip
' there.
Option Compare Text

Imports System.ComponentModel
Imports CCMService.Common
Imports CCMService.Entity
Imports DevExpress.LookAndFeel
Imports DevExpress.Utils
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid

Partial Public Class UCEContDietSegRequest
    Inherits UCRequestModuleBase

#Region "Variables"
    ''' <summary>
    ''' Created in InitializeView and handed to every data binding in BindBoundFields, so the
    ''' editors read and write this instance's properties.
    ''' </summary>
    Private moEContDietRequest As EContDietRequest

#End Region


#Region "Properties"

    ''' <summary>
    ''' Exposes the bound request to the base class and returns Nothing before InitializeView has
    ''' run.
    ''' </summary>
    Public Overrides ReadOnly Property Entity() As RequestStructBase
        Get
            Return moEContDietRequest
        End Get
    End Property
    ''' <summary>
    ''' A fixed value that this control supplies to the base class.
    ''' </summary>
    Public Overrides ReadOnly Property RequestType() As Integer
        Get
            Return 5
        End Get
    End Property
    Public Overrides ReadOnly Property NoofImageTab As Integer
        Get
            Return 4
        End Get
    End Property
#End Region
#Region "Page Load"

    ''' <summary>
    ''' Cancels row validation unless the focused column's field name is "Error Message"; under
    ''' Option Compare Text that comparison ignores case.
    ''' </summary>
    Private Sub grVwSegment_ValidateRow(sender As Object, e As CancelEventArgs)
        If CType(grVwSegment, GridView).FocusedColumn.FieldName <> "Error Message" Then e.Cancel = True
    End Sub

    Private Sub UserControlEntry_HandleDestroyed(ByVal sender As Object, ByVal e As EventArgs) Handles Me.HandleDestroyed
        Me.Finalize()
    End Sub

    ''' <summary>
    ''' The lookups are filled before BindBoundFields runs, so the bound editors can match their
    ''' values against loaded data sources.
    ''' </summary>
    Private Sub InitializeView()
        LoadUccService()
        LoadAnnualIncome()
        LoadDealingCurrencyCode()
        LoadCurrencyCode()
        LoadTypeOfSegment()
        moEContDietRequest = New EContDietRequest
        ' The segment lookup in the grid is filled from the query that GetDisplayQuery builds for
        ' 1.
        Dim loSegmentTable As DataTable = GetTableByQuery(GetDisplayQuery(1), gsEncryptQuery)
        repLookUpSegment.DataSource = loSegmentTable
        loSegmentTable.Dispose()
        BindBoundFields()
    End Sub
    Private Sub LoadUccService()
        Try
            ' Picks the client_otherrefid rows whose field_id contains UCC anywhere in it.
            Dim lsQuery As String = " SELECT t.field_id id "
            lsQuery = lsQuery + "                          ,t.detail_description description "
            lsQuery = lsQuery + "   FROM client_otherrefid t  WHERE t.field_id "
            lsQuery = lsQuery + " LIKE '%UCC%' "
            ' The random number is appended after "--", so it sits in an SQL comment and the query
            ' returns the same rows. The query is logged in plain text before EncryptSql is
            ' applied. A non-numeric gsEncryptQuery makes CDbl throw, and the Catch below only
            ' logs the error.
            If CDbl(gsEncryptQuery) = 1 Then
                gsQuerySalt = CStr(Rnd())
                lsQuery = lsQuery + " --" + gsQuerySalt
                CCMService.Common.Logger.WriteLog(LogCategory.Information, "Query : " + lsQuery)
                lsQuery = CCMService.Common.CommonCryptoEngine.EncryptSql(lsQuery, CCMServiceRequestConstants.cSelect_Command_Type)
            End If
            Dim dtDecFollowUpDate As DataTable = GetTableByQuery(lsQuery, gsEncryptQuery)
            cboUccService.Properties.DataSource = dtDecFollowUpDate
            cboUccService.Properties.DisplayMember = "description"
            ' DisplayMember and ValueMember are both description, so EContUccService receives the
            ' description text and not field_id.
            cboUccService.Properties.ValueMember = "description"
        Catch ex As Exception
            LogException(ex, Me)
        End Try
    End Sub
    Private Sub LoadAnnualIncome()
        Try
            ' Income bands come from common code type 10 in RECORD_ID order, so the list keeps the
            ' order of the table rather than sorting by text. The record code is stored and
            ' code_desc is shown.
            Dim lsQuery As String = "SELECT record_code AnnualIncome, code_desc FROM vw_common_codes WHERE data_type='10' order by RECORD_ID"
            If CDbl(gsEncryptQuery) = 1 Then
                gsQuerySalt = CStr(Rnd())
                lsQuery = lsQuery + " --" + gsQuerySalt
                CCMService.Common.Logger.WriteLog(LogCategory.Information, "Query : " + lsQuery)
                lsQuery = CCMService.Common.CommonCryptoEngine.EncryptSql(lsQuery, CCMServiceRequestConstants.cSelect_Command_Type)
            End If
            Dim dtCurrencyCode As DataTable = GetTableByQuery(lsQuery, gsEncryptQuery)
            leAnnualIncome.Properties.DataSource = dtCurrencyCode
            leAnnualIncome.Properties.DisplayMember = "code_desc"
            leAnnualIncome.Properties.ValueMember = "AnnualIncome"
            dtCurrencyCode.Dispose()
        Catch ex As Exception
            LogException(ex, Me)
        End Try
    End Sub
    Private Sub LoadDealingCurrencyCode()
        Try
            Dim lsQuery As String = "SELECT DISTINCT RECORD_CODE AS DealingCurrency FROM VW_COMMON_CODES WHERE DATA_TYPE='65'"
            ' Single quotes in the branch code and firm number are doubled, so each value stays
            ' inside its quoted SQL literal.
            lsQuery = lsQuery + " and BRANCH_CODE='" + Replace(FrmDalvezoPCR.CurrentBranchCode, "'", "''") + "' and FIRM_NUMBER='" + Replace(FrmDalvezoPCR.CurrentFirmNumber, "'", "''") + "'"
            If CDbl(gsEncryptQuery) = 1 Then
                gsQuerySalt = CStr(Rnd())
                lsQuery = lsQuery + " --" + gsQuerySalt
                CCMService.Common.Logger.WriteLog(LogCategory.Information, "Query : " + lsQuery)
                lsQuery = CCMService.Common.CommonCryptoEngine.EncryptSql(lsQuery, CCMServiceRequestConstants.cSelect_Command_Type)
            End If
            Dim dtCurrencyCode As DataTable = GetTableByQuery(lsQuery, gsEncryptQuery)
            lecurdealercode.Properties.DataSource = dtCurrencyCode
            lecurdealercode.Properties.DisplayMember = "DealingCurrency"
            lecurdealercode.Properties.ValueMember = "DealingCurrency"
            dtCurrencyCode.Dispose()
        Catch ex As Exception
            LogException(ex, Me)
        End Try
    End Sub

    Private Sub LoadCurrencyCode()
        Try
            Dim lsQuery As String = "SELECT DISTINCT RECORD_CODE AS CurrencyCode FROM VW_COMMON_CODES WHERE DATA_TYPE='65' and FIELD='COMMON_SWIFT_CODE'"
            ' Unlike the dealing-currency list, this one is filtered by firm number only and also
            ' by FIELD='COMMON_SWIFT_CODE'.
            lsQuery = lsQuery + " and FIRM_NUMBER='" + Replace(FrmDalvezoPCR.CurrentFirmNumber, "'", "''") + "'"
            If CDbl(gsEncryptQuery) = 1 Then
                gsQuerySalt = CStr(Rnd())
                lsQuery = lsQuery + " --" + gsQuerySalt
                CCMService.Common.Logger.WriteLog(LogCategory.Information, "Query : " + lsQuery)
                lsQuery = CCMService.Common.CommonCryptoEngine.EncryptSql(lsQuery, CCMServiceRequestConstants.cSelect_Command_Type)
            End If
            Dim dtCurrencyCode As DataTable = GetTableByQuery(lsQuery, gsEncryptQuery)
            lecurrmcode.Properties.DataSource = dtCurrencyCode
            lecurrmcode.Properties.DisplayMember = "CurrencyCode"
            lecurrmcode.Properties.ValueMember = "CurrencyCode"
            dtCurrencyCode.Dispose()
        Catch ex As Exception
            LogException(ex, Me)
        End Try
    End Sub
    Private Sub LoadTypeOfSegment()
        Try
            Dim lsQuery As String = ""
            lsQuery = lsQuery + "  select Comm_Category_CCCODE,COMMODITY_FLAG from comm_category where   Property_Flag='1'"
            If CDbl(gsEncryptQuery) = 1 Then
                gsQuerySalt = CStr(Rnd())
                lsQuery = lsQuery + " --" + gsQuerySalt
                CCMService.Common.Logger.WriteLog(LogCategory.Information, "Query : " + lsQuery)
                lsQuery = CCMService.Common.CommonCryptoEngine.EncryptSql(lsQuery, CCMServiceRequestConstants.cSelect_Command_Type)
            End If
            Dim dtTypeOfSegment As DataTable = GetTableByQuery(lsQuery, gsEncryptQuery)
            With cboCommCategory
                .Properties.DataSource = dtTypeOfSegment
                ' The two lookup columns are added at widths 10 and 100. Calling this method again
                ' would add them a second time.
                .Properties.Columns.Add(New LookUpColumnInfo("Comm_Category_CCCODE", 10, "Category Code"))
                .Properties.Columns.Add(New LookUpColumnInfo("COMMODITY_FLAG", 100, "Category Desc"))
                .Properties.DisplayMember = "COMMODITY_FLAG"
                .Properties.ValueMember = "Comm_Category_CCCODE"
                ' The code column is hidden, so the dropdown shows only COMMODITY_FLAG while
                ' TypeOfActivity receives Comm_Category_CCCODE.
                .Properties.Columns(0).Visible = False
            End With
            dtTypeOfSegment.Dispose()
        Catch ex As Exception
            LogException(ex, Me)
        End Try
    End Sub

    Private Sub BindBoundFields()
        ' Each Add ties an editor's value to the request property of the same meaning. A second
        ' call would try to add a binding for a property that is already bound on each control.
        chkEConfirm.DataBindings.Add("EDITVALUE", moEContDietRequest, "EContTradeConfirm")
        cboUccService.DataBindings.Add("EDITVALUE", moEContDietRequest, "EContUccService")
        chkIBtDietCl.DataBindings.Add("EDITVALUE", moEContDietRequest, "IBtDietCl")
        chkIbtWebPort.DataBindings.Add("EDITVALUE", moEContDietRequest, "IbtWebPort")
        chkIbtMobCl.DataBindings.Add("EDITVALUE", moEContDietRequest, "IbtMobCl")
        chkIbtTabCl.DataBindings.Add("EDITVALUE", moEContDietRequest, "IbtTabCl")
        leAnnualIncome.DataBindings.Add("EDITVALUE", moEContDietRequest, "AnnualIncome")
        ctxtNetworth.DataBindings.Add("EditValue", moEContDietRequest, "AnnualNetworth")
        ddpnetworthdate.DataBindings.Add("EDITVALUE", moEContDietRequest, "AnnualDate")
        lecurrmcode.DataBindings.Add("EDITVALUE", moEContDietRequest, "CurrencyCode")
        lecurdealercode.DataBindings.Add("EDITVALUE", moEContDietRequest, "DealingCurrency")
        cboCommCategory.DataBindings.Add("EDITVALUE", moEContDietRequest, "TypeOfActivity")
    End Sub

#End Region

#Region " Validate "

    ''' <summary>
    ''' Checks every row for Exchange before any row for SegActivated. For example, if row 0 lacks
    ''' SegActivated and row 2 lacks Exchange, the tooltip goes to row 2's Exchange cell.
    ''' </summary>
    Private Function ValidateGrid_SegDetail() As Boolean
        If Not grVwSegment.DataSource Is Nothing Then
            For index As Integer = 0 To grVwSegment.RowCount - 1
                ' TryCast gives Nothing for rows that are not SegmentDetail, and the next line
                ' reads that row's Exchange.
                Dim segmentDetail As SegmentDetail = TryCast(grVwSegment.DataSource(index), SegmentDetail)

                If String.IsNullOrEmpty(segmentDetail.Exchange) Then
                    moCcmTooltip.ShowToolTip("Kindly enter Exchange", grVwSegment, index, colExch, SystemIcons.Information.ToBitmap)
                    Return False
                End If
            Next
            For index As Integer = 0 To grVwSegment.RowCount - 1
                Dim segmentDetail As SegmentDetail = TryCast(grVwSegment.DataSource(index), SegmentDetail)

                ' Runs only after every row has an Exchange, so each row here is known to have
                ' one.
                If String.IsNullOrEmpty(segmentDetail.SegActivated) Then
                    moCcmTooltip.ShowToolTip("Kindly choose the  Activited", grVwSegment, index, colSegActivated, SystemIcons.Information.ToBitmap)
                    Return False
                End If
            Next
        End If
        Return True
    End Function
    ''' <summary>
    ''' Uses the same two-pass order on the commodity grid: first every row's CommExchange, then
    ''' every row's CommodityItem.
    ''' </summary>
    Private Function ValidateGrid_ComdetDetail() As Boolean
        If Not grvwCommodityDet.DataSource Is Nothing Then
            For index As Integer = 0 To grvwCommodityDet.RowCount - 1
                Dim commDetail As CommodityDetail = TryCast(grvwCommodityDet.DataSource(index), CommodityDetail)

                If String.IsNullOrEmpty(commDetail.CommExchange) Then
                    moCcmTooltip.ShowToolTip("Kindly enter Exchange", grvwCommodityDet, index, colCommExchange, SystemIcons.Information.ToBitmap)
                    Return False
                End If
            Next
            For index As Integer = 0 To grvwCommodityDet.RowCount - 1
                Dim commDetail As CommodityDetail = TryCast(grvwCommodityDet.DataSource(index), CommodityDetail)

                ' This pass is reached only when every row already has an exchange.
                If String.IsNullOrEmpty(commDetail.CommodityItem) Then
                    moCcmTooltip.ShowToolTip("Kindly enter Commodity Item", grvwCommodityDet, index, colCommItem, SystemIcons.Information.ToBitmap)
                    Return False
                End If
            Next
        End If
        ' Also reached when the grid has no data source or no rows, so an empty commodity grid
        ' passes.
        Return True
    End Function

#End Region
End Class
