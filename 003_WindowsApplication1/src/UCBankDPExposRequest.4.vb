' Loads and edits the bank, bank-DP and DP details of one request, with the scenario descriptions
' for the firm, inside a request module. GetDisplayQuery builds the SQL text for each data set and
' encrypts it when IsEncrypted is 1. LoadRequestData runs those queries, turns each table's rows
' into typed collections, binds them to the grids and hands the tables to
' BankDPExposureRequest.AssignValue. AddRow and DeleteRow pick a grid by focus and pass the shared
' grid routines the view flags and the callbacks they need. ValidForSave runs the grid checks for
' the bank grid and then the DP grid.
Imports CCMSUtils.clsGeneral
Imports DevExpress.XtraGrid.Views.Base
Imports System.Collections.ObjectModel
Imports DevExpress.XtraGrid.Views.Grid
Imports CCMService.Common

Partial Public Class UCBankDPExposRequest
    Inherits UCRequestModuleBase
    Implements IDataOperations, IGridOperations

    ''' <summary>
    ''' Filled by LoadRequestData: it receives the bank, bank-DP and DP collections, and AssignValue
    ''' is called with each loaded table.
    ''' </summary>
    Private BankDPExposureRequest As BankDPExposureRequest
    ''' <summary>
    ''' Holds a copy of the bank table from query 1, so later edits to the bound collection do not
    ''' change it.
    ''' </summary>
    Private Bankdt As DataTable
    ''' <summary>
    ''' Holds a copy of the DP table from query 2, kept in the same way as Bankdt.
    ''' </summary>
    Private DPDt As DataTable


    ''' <summary>
    ''' Opens the context menu at the mouse position on a right click. Other buttons and a grid with
    ''' no data source do nothing.
    ''' </summary>
    Private Sub grConDpDetail_MouseClick(sender As Object, e As MouseEventArgs) Handles grConDpDetail.MouseClick
        Try
            If e.Button <> Windows.Forms.MouseButtons.Right Then Exit Sub
            Dim gr As DevExpress.XtraGrid.GridControl = TryCast(sender, DevExpress.XtraGrid.GridControl)
            If gr.DataSource Is Nothing Then Exit Sub
            ' When the sender is the DP grid, the delete-row item is disabled.
            butDelRow.Enabled = Not gr.Equals(grConDpDetail)

            gr.Focus()
            ' The click point is relative to the grid, so it is converted to screen coordinates
            ' before the popup is shown.
            Dim PopupLoc As Object = gr.PointToScreen(New Point(e.X, e.Y))
            Me.PopupMenu1.ShowPopup(CType(PopupLoc, Point))
        Catch ex As Exception
            RecordException(ex, Me)
        End Try

    End Sub
    Private Sub UCBankDPExposRequest_HandleDestroyed(sender As Object, e As System.EventArgs) Handles Me.HandleDestroyed
        ' RecreatingHandle is true while the control rebuilds its window handle, so Finalize runs
        ' only when the handle is destroyed for good.
        If Not Me.RecreatingHandle Then Finalize()
    End Sub
    ''' <summary>
    ''' Types 1 and 5 give the same bank query, and type 3 gives the bank columns plus the client
    ''' and firm keys. Type 2 gives the DP rows and type 4 the firm's scenarios. Every other value,
    ''' including the default -1, leaves the text empty. If an exception is recorded, the function
    ''' returns Nothing.
    ''' </summary>
    Public Function GetDisplayQuery(Optional queryType As Integer = -1) As String Implements IDataOperations.GetDisplayQuery
        Try
            Dim strsql As String = String.Empty


            ' Each request query filters on the current client number, transaction number and firm
            ' number, with AdditionalFilter placed between the first two conditions.
            If queryType = 1 Then
                strsql = "SELECT refno,ACNO,ACTYPE,BRANCHCODE,BANKCODE,MICRCODE," &
              "IFSCCODE,DEFAULTFLAG,DELETEFLAG,CREATEDBY,CREATEDDATE,CREATEDIPADDRESS," &
              "CHANGEDBY,CHANGEDDATE,CHANGEDIPADDRESS,CHANGEDWSNAME,CREATEDWSNAME,BANKNAME,Rtrim(RTGSName)RTGSName,AcName" &
              " From Bank" &
              " Where Commonclientnumber='" & FrmDalvezoPCR.CurrentCommonClientNumber & "'" & AdditionalFilter & " And Refno='" & FrmDalvezoPCR.CurrentTransNumber & "' And Firmno ='" & FrmDalvezoPCR.CurrentFirmNumber & "'"
            ElseIf queryType = 2 Then
                strsql = "SELECT * FROM DP_INFO" &
            " Where Commonclientnumber='" & FrmDalvezoPCR.CurrentCommonClientNumber & "'" & AdditionalFilter & " And Refno='" & FrmDalvezoPCR.CurrentTransNumber & "' And Firmno ='" & FrmDalvezoPCR.CurrentFirmNumber & "'"
            ElseIf queryType = 3 Then
                strsql = "Select COMMONCLIENTNUMBER, REFNO, FIRMNO, BANKCODE, " &
                         "BRANCHCODE, ACNO, ACTYPE, IFSCCODE, MICRCODE, DEFAULTFLAG," &
                         "DELETEFLAG, CREATEDBY, CREATEDDATE, CREATEDIPADDRESS, CHANGEDBY," &
                         "CHANGEDDATE, CHANGEDIPADDRESS, CREATEDWSNAME, CHANGEDWSNAME, " &
                         "Rtrim(RTGSNAME)RTGSNAME, BANKNAME, ACNAME FROM BANK" &
              " Where Commonclientnumber='" & FrmDalvezoPCR.CurrentCommonClientNumber & "'" & AdditionalFilter & " And Refno='" & FrmDalvezoPCR.CurrentTransNumber & "' And Firmno ='" & FrmDalvezoPCR.CurrentFirmNumber & "'"
            ElseIf queryType = 4 Then
                ' Because of the ordering by DATEWITHTIME, row 0 is the earliest scenario.
                ' LoadRequestData reads only that row.
                strsql = "SELECT SCENARIOTYPE,SCENARIODESCRIPTION FROM VW_SCHREFERENCEDATA WHERE RTRIM(FIRMNO)='" & FrmDalvezoPCR.CurrentFirmNumber & "' " &
                     " ORDER BY DATEWITHTIME"


            ElseIf queryType = 5 Then

                strsql = "SELECT refno,ACNO,ACTYPE,BRANCHCODE,BANKCODE,MICRCODE," &
              "IFSCCODE,DEFAULTFLAG,DELETEFLAG,CREATEDBY,CREATEDDATE,CREATEDIPADDRESS," &
              "CHANGEDBY,CHANGEDDATE,CHANGEDIPADDRESS,CHANGEDWSNAME,CREATEDWSNAME,BANKNAME,Rtrim(RTGSName)RTGSName,AcName" &
              " From Bank" &
              " Where Commonclientnumber='" & FrmDalvezoPCR.CurrentCommonClientNumber & "'" & AdditionalFilter & " And Refno='" & FrmDalvezoPCR.CurrentTransNumber & "' And Firmno ='" & FrmDalvezoPCR.CurrentFirmNumber & "'"

            End If



            ' Rnd gives a value in [0, 1), and it is appended after "~". Two encryptions of the
            ' same SQL therefore differ. The text is logged before it is encrypted.
            If IsEncrypted = 1 Then
                GetRdn = Rnd()
                strsql &= "~" & GetRdn
                Logger.WriteLog(LogCategory.Debug, "Random" & strsql)
                strsql = CommonCryptoEngine.EncryptSql(strsql, "KEY")
            End If
            Return strsql
        Catch ex As Exception
            RecordException(ex, Me)
        End Try
    End Function

    ''' <summary>
    ''' Loads four data sets in order: bank (1), bank-DP (5), DP (2) and scenarios (4). Each table
    ''' becomes an ObservableCollection, which is stored on BankDPExposureRequest and bound to its
    ''' grid. Returns True only when every step succeeds. An exception is recorded and the function
    ''' returns False.
    ''' </summary>
    Public Function LoadRequestData() As Boolean Implements IDataOperations.LoadRequestData
        Try
            ' The local Bankdt hides the field. Only the copy made on the next line is kept.
            Dim Bankdt As DataTable = GetDataTable(GetDisplayQuery(1), IsEncrypted)
            Me.Bankdt = Bankdt.Copy()
            Dim Bankdetail As New ObservableCollection(Of BankDetail)
            For Each drow As DataRow In Bankdt.Rows
                ' GetDBValue converts each column to the property's type. ACType is the only
                ' integer field.
                Dim BANKDETAIL1 As New BankDetail With {.DefaultFlag = GetDBValue(Of String)(drow(CONST_DEFAULT_FLAG)),
                                                        .BankCode = GetDBValue(Of String)(drow(CONST_BANK_CODE)),
                                                        .BankName = GetDBValue(Of String)(drow(CONST_BANK_NAME)),
                                                        .ACNo = GetDBValue(Of String)(drow(CONST_AC_NO)),
                                                        .ACType = GetDBValue(Of Integer)(drow(CONST_AC_TYPE)),
                                                        .BranchCode = GetDBValue(Of String)(drow(CONST_BRANCH_CODE)),
                                                        .MicrCode = GetDBValue(Of String)(drow(CONST_MICR_CODE)),
                                                        .RTGSName = GetDBValue(Of String)(drow(CONST_RTGS_NAME)),
                                                        .IFSCCode = GetDBValue(Of String)(drow(CONST_IFSC_CODE)),
                                                        .AcName = GetDBValue(Of String)(drow(CONST_AC_NAME))}
                Bankdetail.Add(BANKDETAIL1)
            Next
            BankDPExposureRequest.BankDetail = Bankdetail
            ' The grid is bound to the same collection instance held by the request, so rows added
            ' in the grid appear in the request.
            Me.grConBankDetail.DataSource = BankDPExposureRequest.BankDetail
            BankDPExposureRequest.AssignValue(Bankdt, BankDPExposureRequest)

            ' Query 5 returns the same columns as query 1. Its rows fill the separate bank-DP
            ' grid, and no copy of this table is kept.
            Dim Bankdp As DataTable = GetDataTable(GetDisplayQuery(5), IsEncrypted)

            Dim BankDPdetail As New ObservableCollection(Of BankDetailDp)
            For Each drow As DataRow In Bankdp.Rows
                Dim BANKDETAIL1 As New BankDetailDp With {.DefaultFlag = GetDBValue(Of String)(drow(CONST_DEFAULT_FLAG)),
                                                        .BankCode = GetDBValue(Of String)(drow(CONST_BANK_CODE)),
                                                        .BankName = GetDBValue(Of String)(drow(CONST_BANK_NAME)),
                                                        .ACNo = GetDBValue(Of String)(drow(CONST_AC_NO)),
                                                        .ACType = GetDBValue(Of Integer)(drow(CONST_AC_TYPE)),
                                                        .BranchCode = GetDBValue(Of String)(drow(CONST_BRANCH_CODE)),
                                                        .MicrCode = GetDBValue(Of String)(drow(CONST_MICR_CODE)),
                                                        .RTGSName = GetDBValue(Of String)(drow(CONST_RTGS_NAME)),
                                                        .IFSCCode = GetDBValue(Of String)(drow(CONST_IFSC_CODE)),
                                                        .AcName = GetDBValue(Of String)(drow(CONST_AC_NAME))}
                BankDPdetail.Add(BANKDETAIL1)
            Next
            BankDPExposureRequest.BankDetailDp = BankDPdetail
            Me.grConBankDetailDp.DataSource = BankDPExposureRequest.BankDetailDp
            BankDPExposureRequest.AssignValue(Bankdp, BankDPExposureRequest)


            Dim DpDt As DataTable
            DpDt = GetDataTable(GetDisplayQuery(2), IsEncrypted)
            Me.DPDt = DpDt.Copy()
            Dim DpDetail As New ObservableCollection(Of DPDetail)
            For Each drow As DataRow In DpDt.Rows
                Dim DpDetail1 As New DPDetail With {.IsDefaultFlag = GetDBValue(Of String)(drow(CONST_IS_DEFAULT)),
                                                 .DpId = GetDBValue(Of String)(drow(CONST_DPID)),
                                                 .DpCode = GetDBValue(Of String)(drow(CONST_DP_CODE)),
                                                 .DpName = GetDBValue(Of String)(drow(CONST_DP_NAME)),
                                                 .DeleteFlag = GetDBValue(Of String)(drow(CONST_DELETE_FLAG)),
                                                 .DdpiFlag = GetDBValue(Of String)(drow(CONST_DDPI_FLAG))}
                DpDetail.Add(DpDetail1)
            Next
            BankDPExposureRequest.DPDetail = DpDetail
            Me.grConDpDetail.DataSource = BankDPExposureRequest.DPDetail
            BankDPExposureRequest.AssignValue(DpDt, BankDPExposureRequest)


            ' Two text columns are added for the dropdown descriptions. They start empty on every
            ' row.
            Dim ScenarioDt As DataTable = GetDataTable(GetDisplayQuery(4), IsEncrypted)
            Dim ScenarioCodeCol = ScenarioDt.Columns.Add(Constants.CONST_SCENARIO_DESC_DROPDOWN_TEXT)
            Dim ScenarioTypeCol = ScenarioDt.Columns.Add(Constants.CONST_SCENARIO_TYPE_DROPDOWN_TEXT)

            ' Only row 0 gets descriptions. Any other rows keep empty values in the added columns.
            If (ScenarioDt.Rows.Count > 0) Then
                ' The scenario type is placed in the WHERE clause without quotes, so it must be a
                ' numeric literal.
                Dim strQuery1 As String = "SELECT  DESCRIPTION from VW_SCHREFERENCEDATA WHERE Scenariotype=" & ScenarioDt.Rows(0)(Constants.CONST_SCENARIO_TYPE).ToString().Trim() & ""

                If IsEncrypted = 1 Then
                    GetRdn = Rnd()
                    strQuery1 &= "~" & GetRdn
                    Logger.WriteLog(LogCategory.Debug, "Random" & strQuery1)
                    strQuery1 = CommonCryptoEngine.EncryptSql(strQuery1, "KEY")
                End If
                ' GetRecord returns a single value. That value becomes row 0's text in the column
                ' held by ScenarioCodeCol.
                Dim clsValidate As New clsValidate
                Dim result1 As String = clsValidate.GetRecord(strQuery1, IsEncrypted)

                ScenarioDt.Rows(0)(ScenarioCodeCol) = result1

                ' This lookup uses row 0's scenario code against the Scenariotype column. Its
                ' result goes into the column held by ScenarioTypeCol.
                Dim strQuery As String = "SELECT  DESCRIPTION from VW_SCHREFERENCEDATA WHERE Scenariotype=" & ScenarioDt.Rows(0)(Constants.CONST_SCENARIO_CODE).ToString().Trim() & ""
                If IsEncrypted = 1 Then
                    GetRdn = Rnd()
                    strQuery &= "~" & GetRdn
                    Logger.WriteLog(LogCategory.Debug, "Random" & strQuery)
                    strQuery = CommonCryptoEngine.EncryptSql(strQuery, "KEY")
                End If
                Dim clsValidate1 As New clsValidate

                Dim result2 As String = clsValidate1.GetRecord(strQuery, IsEncrypted)
                ScenarioDt.Rows(0)(ScenarioTypeCol) = result2
            End If
            ' AssignValue receives the scenario table before it is disposed on the next step.
            BankDPExposureRequest.AssignValue(ScenarioDt, BankDPExposureRequest)


            ScenarioDt.Dispose()
            Return True

        Catch ex As Exception
            RecordException(ex, Me)
        End Try
    End Function

    Public Function ValidForSave() As Boolean Implements IDataOperations.ValidForSave
        ' AndAlso short-circuits, so the DP grid is checked only if the bank grid passes.
        Return DoGridValidations(True) AndAlso DoGridValidationsDp(True)
    End Function

    Public Function GetDocumentImageQuery() As String Implements IDataOperations.GetDocumentImageQuery
        Return GetDocImgQueryCommon(Constants.Query_GetBankDpExposDocImgs)
    End Function


    ''' <summary>
    ''' If the bank grid has focus, its view gets the new row. Any other focus sends the row to the
    ''' DP grid. The two Equals flags tell the shared AddRow which kind of view it has.
    ''' </summary>
    Public Overloads Sub AddRow() Implements IGridOperations.AddRow
        ' These callbacks are given to the shared AddRow to run as part of adding the row.
        Dim clearNomAllocation As IGridOperations.ValidateFunction = AddressOf clearAllocation
        Dim backupnominee As IGridOperations.ValidateFunction = AddressOf bckupNominee

        If grConBankDetail.Focused Then
            With grConBankDetail.MainView
                AddRow(CType(grConBankDetail.MainView, GridView), Nothing, .Equals(grVwBankDetail), .Equals(grVwDpDetail), False, clearNomAllocation, backupnominee, Nothing, False, Nothing)
            End With
        Else
            With grConDpDetail.MainView
                AddRow(CType(grConDpDetail.MainView, GridView), Nothing, .Equals(grVwBankDetail), .Equals(grVwDpDetail), False, clearNomAllocation, backupnominee, Nothing, False, Nothing)
            End With
        End If
    End Sub

    ''' <summary>
    ''' Acts only when the bank grid has focus. With any other grid focused, nothing is deleted.
    ''' </summary>
    Public Overloads Sub DeleteRow() Implements IGridOperations.DeleteRow
        If grConBankDetail.Focused Then
            With grConBankDetail.MainView
                DeleteRow(CType(grConBankDetail.MainView, GridView), Nothing, .Equals(grVwBankDetail), .Equals(grVwDpDetail), False, False, Nothing)
            End With
        End If
    End Sub
End Class
