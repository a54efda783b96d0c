' Part of a form that lists device brokerage rows in grids. Every query comes from
' PADQ.getNormalDeviceBrok, with the report type chosen by use: DISPLAY_DATA fills the firm
' filter, CSV builds the display query and DATATABLE fills the slab grid. prInitializeMe must
' create the period mapping before prInitializeMe_Base runs, because the autocomplete setup reads
' from that mapping. The clear and after-operation hooks call the base first and then
' ToggleControls on the common helper.
Imports TORVEDOR
Imports CCMService.Entity
Imports DevExpress.Utils

Partial Public Class frmNormalDeviceBrok
    Inherits FrmLdBase
    Implements IZensatroOperation, IOperationRole

#Region " Declaration / Properties "


    Public Property IsDefault As Object
        Get
            Return _IsDefault
        End Get
        Set(value As Object)
            ' Converts in both directions: True is stored as "Yes" and "Yes" as True, while False
            ' is stored as "No" and "No" as False. Any other value leaves the stored value
            ' unchanged.
            If value.Equals(True) Then
                _IsDefault = "Yes"
            ElseIf value.Equals("Yes") Then
                _IsDefault = True
            ElseIf value.Equals(False) Then
                _IsDefault = "No"
            ElseIf value.Equals("No") Then
                _IsDefault = False
            End If
        End Set
    End Property

#End Region

#Region " Methods "

#Region " Overridden "

    Public Overrides Sub CommonAfterOperation(ByRef grVwFirmDetails As DevExpress.XtraGrid.Views.Grid.GridView)
        MyBase.CommonAfterOperation(grVwFirmDetails)
        Me.myObjCommon.ToggleControls()
    End Sub

    Public Overrides Sub ClearForm(ByVal e As KeyEventArgs, ByRef grVwFirmDetails As DevExpress.XtraGrid.Views.Grid.GridView)
        MyBase.ClearForm(e, grVwFirmDetails)
        ' Casts e to CcmKeyEventArgs, so ToggleControls runs only when the clear was confirmed
        ' through mbClearYes.
        If CType(e, CcmKeyEventArgs).mbClearYes Then
            Me.myObjCommon.ToggleControls()
        End If
    End Sub

    Public Overrides Sub FocusRowChanged(e As DevExpress.XtraGrid.Views.Base.FocusedRowChangedEventArgs)
        Dim drFocused As DataRow = Me.grVWAllData.GetFocusedDataRow()
        ' With no focused row, for example on an empty grid, nothing is searched.
        If drFocused Is Nothing Then Return
        Dim lcFocusedFirmNo As String = drFocused.Item("FIRM_NO").ToString()
        Dim lcBrokCode As String = drFocused.Item("ENTITY_CODE").ToString()
        ' Firm "F01" gives the filter FIRM_NO='F01'. The value is placed between the quotes
        ' exactly as read.
        FindIndex(String.Format("FIRM_NO='{0}'", lcFocusedFirmNo), lcBrokCode, True, True)
    End Sub

    Public Overrides Sub FillDNFillDisplay()
        Dim lcDNFillDN As String
        lcDNFillDN = PADQ.getNormalDeviceBrok(gcCompanyCode, enumReportType.DISPLAY_DATA, "", "", gcFinancialYear, gcConnectionName)
        ' Fills chkCboEditFirmNo from the FIRM_NO column of the DISPLAY_DATA query.
        FillDNFillDisplay(lcDNFillDN, New String() {"FIRM_NO"}, chkCboEditFirmNo, gcConnectionName)
    End Sub

    Public Overrides Function GetOrderBy() As String

    End Function

    Public Overrides Function GetDisplayQuery(Optional lnQuerySeq As Integer = 2) As String
        Dim lcDisplayQuery As String
        lcDisplayQuery = PADQ.getNormalDeviceBrok(gcCompanyCode, enumReportType.CSV, "", "", gcFinancialYear, gcConnectionName)
        Return lcDisplayQuery
    End Function

#End Region

#Region " Private "

    Private Sub prInitializeMe()
        Try
            Me.mnuBarAutomate.mnuParentFrm = enumParentMenues.mnuDeliveryDeviceBrok
            ' Must come before prInitializeMe_Base, since prSetAutoComplete reads column and table
            ' names from this mapping.
            Me.myObjPeriodMapping = New LdPeriodMapping(Me)
            Call prInitializeMe_Base()
            Me.FillDNFillDisplay()
        Catch ex As Exception
            ' Any failure skips the remaining steps, including the display fill.
            Call prCatchHandler(ex, Me)
        End Try
    End Sub

    Private Sub prReorderMenuItems()
        If gbLimitMenuItems Then
            Dim barLnk As DevExpress.XtraBars.BarItemLink
            For Each barLnk In mnuBarAutomate.Bar1.ItemLinks
                ' Hides every link first so that only the two re-shown items stay visible. Each
                ' item is cast to BarButtonItem.
                DirectCast(barLnk.Item, DevExpress.XtraBars.BarButtonItem).Visibility = DevExpress.XtraBars.BarItemVisibility.Never
            Next

            mnuBarAutomate.SetBarItemVisibility(MenuID.RefreshDN, True)
            mnuBarAutomate.SetBarItemVisibility(MenuID.BackAdd, True)

        End If
    End Sub

    Private Sub prInitializeMe_Base()
        ' Creates the helper bound to the slab grid; later hooks call its ToggleControls.
        Me.myObjCommon = New LDCommon(Me, Me.grVwJobbbrokslab)
        prInitializeMe_Common()
        prSetAutoComplete()
        prInitIncludeSpclChars()

        Me.LayCtrlNarration.StyleController = Me.StyleController
        Call prMakeItemReadyOnly(Me.grVwFirmDetails)
        Me.SetGridFeatures_Base(Me.grVwJobbbrokslab, False, 8, False)
        Me.FillFirmDetails(Nothing, Nothing)
        RptDesignsB4Print(Of LanbeDexJobBrok)(Me)
    End Sub

    Private Sub prInitializeMe_Common()
        Me.TxtCode = Me.ctxtBrokCode
        Me.RepChkEdit = Me.RepChkSelect

    End Sub

    Private Sub prSetAutoComplete()
        ' Both the code column and the table name are read from the mapping with empty keys.
        Me.moCodeExistStruct.CodeColumnName = CStr(Me.myObjPeriodMapping.GetPropertyValue("", ""))
        Me.moCodeExistStruct.TableName = CStr(Me.myObjPeriodMapping.GetPropertyValue("", ""))
        Me.moCodeExistStruct.NameShown = "LDHostName"
    End Sub

    Private Sub prInitIncludeSpclChars()
        Me.mcSpecialChars = xcIncludeSpclChars
        Me.mbTreatCharAsValid = True
    End Sub

    Private Sub prHardCodings()
        Me.mnuBarAutomate.moFormLayCtrl = Me.LayCtrlNarration
        Me.grVwFirmDetails.OptionsBehavior.Editable = False
        Me.grVwJobbbrokslab.OptionsBehavior.Editable = False

        prReorderMenuItems()
    End Sub

    Private Sub prFillJobbbrokslab(Optional ByVal lpDefaultFirmNo As String = Nothing, Optional ByVal lpDefaultSeries As String = Nothing)

        Dim lcDisplayQuery As String
        ' Without a firm, the firm, series and year are all passed empty; with a firm, the current
        ' financial year is also passed.
        If lpDefaultFirmNo Is Nothing Then
            lcDisplayQuery = PADQ.getNormalDeviceBrok(gcCompanyCode, enumReportType.DATATABLE, "", "", "", gcConnectionName)
        Else
            lcDisplayQuery = PADQ.getNormalDeviceBrok(gcCompanyCode, enumReportType.DATATABLE, lpDefaultFirmNo, lpDefaultSeries, gcFinancialYear, gcConnectionName)
        End If
        ' Clears the binding before assigning the new table, so the grid rebinds to it.
        grConJobbbrokslab.DataSource = Nothing
        grConJobbbrokslab.DataSource = GetData(lcDisplayQuery, gcConnectionName)

    End Sub

#End Region

#End Region

End Class
