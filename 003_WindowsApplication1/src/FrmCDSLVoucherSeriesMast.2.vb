' Declares DevExpress image, combo and grid fields for the form and exposes the chosen series
' month as a string.
Imports WindowsApplication1.adm_ZENSATROOperation

Partial Public Class FrmCDSLVoucherSeriesMast
    Inherits WindowsApplication1.FrmCDSLBase
    Implements IZensatroOperation, IOperationRole

    ''' <summary>
    ''' WithEvents lets methods of this partial class attach to these controls' events with Handles
    ''' clauses.
    ''' </summary>
    Private WithEvents imageCollection1 As DevExpress.Utils.ImageCollection
    Public WithEvents chkCboEditFirmNo As DevExpress.XtraEditors.CheckedComboBoxEdit
    Public WithEvents grconDPDetails As DevExpress.XtraGrid.GridControl
    Public WithEvents grConFirmDetails As DevExpress.XtraGrid.GridControl
    Public WithEvents grVwFirmDetails As DevExpress.XtraGrid.Views.Grid.GridView
    Public WithEvents RepChkSelect As DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit


    Friend ReadOnly Property cboSeriesMonthValue As String
        Get
            Dim strSeriesMonth As String
            ' EditValue must be set here; an empty value yields String.Empty, and any other value
            ' is implicitly converted to String.
            If cboSeriesMonth.EditValue.Equals(String.Empty) Then
                strSeriesMonth = String.Empty
            Else
                strSeriesMonth = cboSeriesMonth.EditValue
            End If
            Return strSeriesMonth
        End Get
    End Property


End Class
