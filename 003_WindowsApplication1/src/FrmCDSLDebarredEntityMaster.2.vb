' Runs a debarred entity master screen against one of two depositories. Each query-builder call
' goes to cNSDL when GetDMATType returns C_NDMAT, and to cCDSL otherwise. GetDisplayQuery and
' FillDNFillDisplay pass a mode number to the matching builder. GetAllData sizes and hides grid
' columns after the base load, and FocusRowChanged passes the focused row's C_C_DMATID to
' FindIndex. Because of Option Compare Text, the comparisons against C_NDMAT ignore case.
Option Compare Text
Imports LeadSchILDll
Imports System.Runtime.Serialization.Formatters.Binary
Imports System.ServiceModel
Imports System.Windows.Forms

Imports CDSL_CDAS.cSearch
Imports System.Net.Mail
Imports CDSL_CDAS.cQueryBuilder
Imports CDSL_CDAS.StaticHelp
Imports CDSL_CDAS.cPreference
Imports CDSL_CDAS.StaticFunFrmAttributes
Imports CDSL_CDAS.cCDAS
Imports CDSL_CDAS.cNSDLTest
Imports CDSL_CDAS.FormFillUsingSingleValue
Imports CDSL_CDAS.cGridAddOn
Imports CDSL_CDAS.cConstant
Imports TorveDor.cMISc
Imports CDSL_CDAS.FrmSearch
Imports DevExpress.XtraEditors
Imports CDSL_CDAS.cMisc
Imports CDSL_CDAS.cCDSL
Imports CDSL_CDAS.cNSDL


Partial Public Class FrmCDSLDebarredEntityMaster
    Inherits FrmCDSLBase
    Implements IZensatroOperation, IDpForm, IOperationRole

    Public WithEvents grconFirmDetails As DevExpress.XtraGrid.GridControl
    Public WithEvents grVwFirmDetails As DevExpress.XtraGrid.Views.Grid.GridView
    Public WithEvents chkCboEditFirmNo As DevExpress.XtraEditors.CheckedComboBoxEdit

    ''' <summary>
    ''' Returns whichever of C_CDMAT and C_NDMAT GetProperValue picks; every CDSL or NSDL branch in
    ''' this form tests this result.
    ''' </summary>
    Private Function GetDMATType() As String
        GetDMATType = GetProperValue("", C_CDMAT, C_NDMAT)
    End Function
    Public Overrides Sub GetAllData()
        MyBase.GetAllData()
        Dim lcQuery As String = GetDisplayQuery(3)

        For lnLoop As Integer = 0 To grVWAllData.Columns.Count - 1
            'set the width of the column
            grVWAllData.Columns(lnLoop).Width = C_MstScrCol_W
        Next lnLoop
        ' The ID column stays in the grid's data so FocusRowChanged can read it, but it is hidden
        ' from view.
        HideGrvwColumn(grVWAllData, C_C_DMATID)
    End Sub
    Public Overrides Sub FocusRowChanged(ByVal e As DevExpress.XtraGrid.Views.Base.FocusedRowChangedEventArgs)

        Dim dr As DataRow = grVWAllData.GetFocusedDataRow()
        ' With no focused row, such as in an empty grid, the method returns before FindIndex runs.
        If dr Is Nothing Then Exit Sub
        Dim lcID As String = dr(C_C_DMATID).ToString()

        ' The row's ID builds a filter such as C_C_DMATID & "=15" for FindIndex.
        FindIndex(String.Format(C_C_DMATID & "={0}", lcID), Nothing, True, True)
    End Sub
    Public Overrides Function GetDisplayQuery(Optional ByVal lnQuerySeq As Integer = 2) As String
        Dim lcQry As String
        If GetDMATType() = C_NDMAT Then
            ' Sequence 3 maps to builder mode 1; any other value, including the default 2, maps to
            ' mode 2.
            If lnQuerySeq = 3 Then
                lcQry = cNSDL.getNSDLDebarredEntityMaster(gcCompanyCode, 1, "", gcDbConnection)
            Else
                lcQry = cNSDL.getNSDLDebarredEntityMaster(gcCompanyCode, 2, "", gcDbConnection)
            End If
        Else
            If lnQuerySeq = 3 Then
                lcQry = cCDSL.getCDSLDebarredEntityMaster(gcCompanyCode, 1, "", gcDbConnection)
            Else
                lcQry = cCDSL.getCDSLDebarredEntityMaster(gcCompanyCode, 2, "", gcDbConnection)
            End If
        End If
        Return lcQry
    End Function
    Public Overrides Sub FillDNFillDisplay()
        Dim lcQuery As String
        If GetDMATType() = C_NDMAT Then
            lcQuery = cNSDL.getNSDLDebarredEntityMaster(gcCompanyCode, 3, "", gcDbConnection)
        Else
            lcQuery = cCDSL.getCDSLDebarredEntityMaster(gcCompanyCode, 3, "", gcDbConnection)
        End If

        ' Builder mode 3 supplies the rows for the checked combo, keyed on C_C_DMATID.
        FillDNFillDisplay(lcQuery, New String() {C_C_DMATID}, chkCboEditFirmNo, gcDbConnection)
    End Sub
    Private Sub DefaultSettingofInsertMode()

        ' GetProperValue chooses both the parent menu item and the window title between a CDSL
        ' value and an NSDL value.
        mnuBarAutomate.mnuParentFrm = CType(GetProperValue(Nothing, My.Forms.FrmMain.mnuCDSLDebarredEntityMaster, My.Forms.FrmMain.mnuNSDLDebarredMaster), DevExpress.XtraBars.BarButtonItem)

        FillDNFillDisplay()
        Me.Text = CStr(GetProperValue(Nothing, C_CDSLDebarredEntityTitle, C_NSDLDebarredEntityTitle))
    End Sub
End Class
