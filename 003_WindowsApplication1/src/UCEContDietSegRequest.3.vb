' Loads and shows an econtract, online-trading segment and commodity change request for the
' current client, transaction and firm. LoadRequestData runs three queries built by
' GetDisplayQuery in a fixed order: the request header row into the entity, the segment rows into
' one grid, and the commodity rows into another, keeping table copies of the last two. Option
' Compare Text makes string comparisons here case-insensitive, which the commodity grid's editor
' check relies on. The net-worth date validator warns from an audit-table day count, and the
' commodity grid allows editing in a single column only.
Option Compare Text
Imports CCMService.Common
Imports CCMService.Data
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraLayout.Customization.Controls
Imports WindowsApplication1.EditForm
Imports System.Drawing.Text
Imports System.ComponentModel
Imports CCMService.Entity
Imports DevExpress.Utils
Imports System.Collections.ObjectModel

Partial Public Class UCEContDietSegRequest : Inherits UCRequestModuleBase
    Implements IDataOperations
#Region "Private Variables"
    ''' <summary>
    ''' Request entity that the grids are bound to; LoadRequestData does not create it, so it must
    ''' hold an instance before that method runs.
    ''' </summary>
    Private _eContDietRequestDtls As EContDietRequest
    ''' <summary>
    ''' Copies of the segment and commodity rows as loaded.
    ''' </summary>
    Private _tblSegment, _tblCommodity As DataTable
#End Region

    ''' <summary>
    ''' Builds a concatenated SELECT filtered by client number, QueryFilter, transaction number and
    ''' firm number: 1 reads SMSACTIVEFLAG, 2 reads IBTDIET, 3 reads COMMODITYEXCHANGEDETAILS.
    ''' </summary>
    Public Function GetDisplayQuery(Optional ByVal queryType As Integer = -1) As String Implements IDataOperations.GetDisplayQuery

        Dim str As String = String.Empty

        If queryType = 1 Then
            str = "SELECT EDR.*" & " FROM SMSACTIVEFLAG EDR" & " Where COMMONCLIENTNO=" & FrmDalvezoPCR.CurrentCommonClientNumber & _
                " AND " & QueryFilter & " AND TRANSNO=" & FrmDalvezoPCR.CurrentTransNumber & _
                " AND FIRMNUMBER=" & FrmDalvezoPCR.CurrentFirmNumber & " "
        ElseIf queryType = 2 Then
            str = "SELECT IBT.*" & " FROM IBTDIET IBT" & " Where COMMONCLIENTNO=" & FrmDalvezoPCR.CurrentCommonClientNumber & _
                " AND " & QueryFilter & " AND TRANSNO=" & FrmDalvezoPCR.CurrentTransNumber & _
                " AND FIRMNUMBER=" & FrmDalvezoPCR.CurrentFirmNumber & " "
        ElseIf queryType = 3 Then
            str = "select COM.*" & " from COMMODITYEXCHANGEDETAILS Com" & " Where COMMONCLIENTNO=" & FrmDalvezoPCR.CurrentCommonClientNumber & _
                " AND " & QueryFilter & " AND TRANSNO=" & FrmDalvezoPCR.CurrentTransNumber & _
                " AND FIRMNUMBER=" & FrmDalvezoPCR.CurrentFirmNumber & " "
        End If

        ' On a SCADA connection the query gets " AND " plus a Rnd() value appended (also stored in
        ' Globals.RandomValue), is logged in plain form, and is then passed through
        ' CommonCryptoEngine.EncryptSql with PRGID.
        If Globals.SCADAConn = 1 Then
            Globals.RandomValue = CStr(Rnd())
            str += " AND " & Globals.RandomValue
            Logger.WriteLog(LogCategory.KeyParameters, "UCModifyClientEContDiet-GetDisplayQuery-SCADA 5-" & str)
            str = CommonCryptoEngine.EncryptSql(str, PRGID)
        End If

        Return str
    End Function

    ''' <summary>
    ''' Loads the header, segment and commodity data in that order, reusing one displayTable
    ''' variable, and returns True.
    ''' </summary>
    Public Function LoadRequestData() As Boolean Implements IDataOperations.LoadRequestData
        Dim displayTable As DataTable

        displayTable = GetRecords(GetDisplayQuery(1), Globals.SCADAConn)
        _eContDietRequestDtls.AssignValue(displayTable, _eContDietRequestDtls)
        ' Copies the loaded IBTDiet number into this control's own IBTDiet member as text.
        IBTDiet = _eContDietRequestDtls.IBTDiet.ToString()

        displayTable = GetRecords(GetDisplayQuery(2), Globals.SCADAConn)
        ' The copy is taken because displayTable is reassigned to the commodity result below.
        _tblSegment = displayTable.Copy()
        Dim ObservColection As New ObservableCollection(Of SegmentDetail)
        For Each row As DataRow In displayTable.Rows
            ObservColection.Add(New SegmentDetail With {
                                .Exchange = AssignValue(Of String)(row("EXCHANGE")),
                                .Flag = AssignValue(Of String)(row("FLAG")),
                                .SegActivated = AssignValue(Of String)(row("SEGACTIVATED"))
                                })
        Next
        _eContDietRequestDtls.SegmentDetail = ObservColection
        grConSegment.DataSource = _eContDietRequestDtls.SegmentDetail
        ' The segment table is mapped onto the entity again through AssignValue after the grid is
        ' bound.
        _eContDietRequestDtls.AssignValue(displayTable, _eContDietRequestDtls)

        displayTable = GetRecords(GetDisplayQuery(3), Globals.SCADAConn)
        _tblCommodity = displayTable.Copy()
        Dim ObservColection2 As New ObservableCollection(Of CommodityDetail)
        For Each row2 As DataRow In displayTable.Rows
            ObservColection2.Add(New CommodityDetail With {
                                .CommFlag = AssignValue(Of String)(row2("FLAG")),
                                .CommExchange = AssignValue(Of String)(row2("EXCHANGE")),
                                .CommodityItem = AssignValue(Of String)(row2("COMMODITYITEM"))
                                })
        Next
        _eContDietRequestDtls.CommodityDetail = ObservColection2
        grconCommodityDet.DataSource = _eContDietRequestDtls.CommodityDetail
        _eContDietRequestDtls.AssignValue(displayTable, _eContDietRequestDtls)

        ' Only the last (commodity) result is disposed; the kept copies are separate tables and
        ' stay usable.
        displayTable.Dispose()
        Return True
    End Function

    Public Function ValidForSave() As Boolean Implements IDataOperations.ValidForSave
        Return True
    End Function

    ''' <summary>
    ''' Uses the shared document-image query with the fixed code "19".
    ''' </summary>
    Public Function GetDocumentImageQuery() As String Implements IDataOperations.GetDocumentImageQuery
        Return GetDocImgQueryCommon("19")
    End Function

    Private Sub ddpnetworthdate_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles ddpnetworthdate.Validating
        Dim squery As String = ""
        Dim oclsvalidate As New clsValidate
        Dim noofdays As Integer
        ' The to_char/to_date round trip drops the time of day, so the result is a whole-day
        ' difference between today and the transaction's change date.
        squery = "select trunc(sysdate) - to_date(to_char(DATECHANGED_TRANS,'dd/mm/yyyy'),'dd/mm/yyyy')"
        squery = squery & " from ccmaudit.auditmodifytransaction " & " where transno =" & FrmDalvezoPCR.CurrentTransNumber
        squery = squery & " and commonclientno = " & FrmDalvezoPCR.CurrentCommonClientNumber
        squery = squery & " And firmnumber=" & FrmDalvezoPCR.CurrentFirmNumber & " "

        noofdays = CInt(oclsvalidate.GetRecord(squery, 0))
        ' For example a change made 20 days ago gives 20 and shows the message, while 18 days does
        ' not; e.Cancel is not set, so focus can still leave the field either way.
        If noofdays > 18 Then

            ShowInformation("You are Ineligible for Declared Network Worth Update only Data Intensity Charges will be applicable", Nothing, MessageBoxButtons.OK, MessageBoxIcon.Information, Nothing)
        End If
    End Sub
    Private Sub grvwCommodityDet_ShowingEditor(sender As Object, e As CancelEventArgs) Handles grvwCommodityDet.ShowingEditor
        ' Only the COMMODITYITEM column opens an editor; because of Option Compare Text the
        ' field-name match ignores case, and every other column cancels the editor.
        If grvwCommodityDet.FocusedColumn.FieldName = "COMMODITYITEM" Then

        Else
            e.Cancel = True
        End If
    End Sub

End Class
