' Acts for the frmLDRegionmaster passed to its constructor. It builds SQL text for the form's
' grid, the zone list and the search and browse dialogs, opens those dialogs, and moves the form
' to the chosen row with FindIndex. It saves by passing control values to a stored procedure
' through doCallSPDb. Query paths branch on whether GetDBLinkName equals ModCommon.cnDfltDBLink;
' Option Compare Text makes those = comparisons case-insensitive, while String.Equals stays
' ordinal.
Option Compare Text
Imports CDSLCommon
Imports CDSLCommon.CDSLCommonStaticlog
Imports CCMService.Common
Public Class frmLDRegionmaster_Helper

    ''' <summary>
    ''' Form where the Helper created from
    ''' </summary>
    ''' <remarks>Set this to created instance of the form at the time of instantiation of the Helper class</remarks>

    Dim moTerminalForm As WindowsApplication1.frmLDRegionmaster = Nothing



    ''' <summary>
    ''' Every other member dereferences moTerminalForm, so passing Nothing makes the first later
    ''' call throw NullReferenceException.
    ''' </summary>
    Public Sub New(ByVal pLDRegionMaster As frmLDRegionmaster)

        moTerminalForm = pLDRegionMaster

    End Sub

    Public Sub FillDNFillDisplay_Helper()

        Dim lcSqlStatement As String = ""
        ' The default link uses the base select plus ordering; any other link name switches to the
        ' linked-table form of the statement.
        If moTerminalForm.GetDBLinkName() = ModCommon.cnDfltDBLink Then

            lcSqlStatement = fcSelectCls & moTerminalForm.GetOrderBy()
        Else

            ' The linked form is built as prefix, table name from GetProperValue, fcDbLinkSep,
            ' link name, fcBlank, the closing clause, then ordering.
            lcSqlStatement = fcSelectClsLink _
                & moTerminalForm.GetProperValue(fcCdslSpp, fcTblCdslSpp, "") _
                & fcDbLinkSep _
                & moTerminalForm.GetDBLinkName() & fcBlank _
                & fcSelectClsEnd _
                & moTerminalForm.GetOrderBy()
        End If


        moTerminalForm.FillDNFillDisplay(lcSqlStatement, New String() {cnFldCode}, moTerminalForm.chkCboEditFirmNo, Nothing)

    End Sub

    ''' <summary>
    ''' Writes column, table and caption into the form's shared moCodeExistStruct, so later readers
    ''' of that structure see these values.
    ''' </summary>
    Public Sub AssignForCodeExists()
        moTerminalForm.moCodeExistStruct.CodeColumnName = fnFldEdit
        moTerminalForm.moCodeExistStruct.TableName = moTerminalForm.GetProperValue(fcCodeExistTbl, fcCodeExistTblLink, "")
        moTerminalForm.moCodeExistStruct.NameShown = fcZoneName
    End Sub

    Public Sub OnFind_Helper()

        ' Sequence 2 selects fcCanDisp/fcCanDispFrm; ordering goes in through the OrderBy property
        ' instead of being appended, unlike OnBrowse_Helper.
        Dim lcSqlStatement As String = GetDisplayQuery_Helper(2)

        Dim lofrmCommonSearch As frmCommonSearch = New frmCommonSearch
        Dim lcResultArray() As String

        lofrmCommonSearch.pcSearchFormCap = fcAddLevel
        With lofrmCommonSearch
            .pcColWidth = fcRowLen
            .Height = 348
            .SearchSQL = lcSqlStatement
            .OrderBy = moTerminalForm.GetOrderBy()
            .SearchFiledsList = GetSearchFieldList()
        End With
        ' The form's handler stays attached only while the modal dialog is open and is detached
        ' after ShowDialog returns, before Dispose.
        AddHandler lofrmCommonSearch.grConSearch.DataSourceChanged, AddressOf moTerminalForm.grConFirmDetails_DataSourceChanged
        lofrmCommonSearch.ShowDialog(moTerminalForm)
        ' The result is tab-separated; Count > 1 skips a string with no tab, such as an empty one,
        ' which Split turns into one element. Element 3 fills fcFindContClassChld and element 0 is
        ' the value located.
        lcResultArray = Split(lofrmCommonSearch.pcSearchRetString, vbTab)

        If lcResultArray.Count > 1 Then
            moTerminalForm.FindIndex(String.Format(fcFindContClassChld, lcResultArray(3)), lcResultArray(0), True, False)

        End If
        RemoveHandler lofrmCommonSearch.grConSearch.DataSourceChanged, AddressOf moTerminalForm.grConFirmDetails_DataSourceChanged

        lofrmCommonSearch.Dispose()
        lofrmCommonSearch = Nothing

    End Sub

    ''' <summary>
    ''' Follows the same flow as OnFind_Helper, but the browse dialog runs in multi-value mode, the
    ''' ordering is appended to the query text, and the return string is comma-separated.
    ''' </summary>
    Public Sub OnBrowse_Helper()
        Dim lcSqlStatement As String = GetDisplayQuery_Helper(2) & moTerminalForm.GetOrderBy()

        Dim lofrmCommonBrowse As FrmCommonBrowse = New FrmCommonBrowse
        Dim lcResultArray() As String
        Dim lcBrowseName As Object

        With lofrmCommonBrowse
            .pcBrowFormCap = fcBrowse & moTerminalForm.Text
            .pcColWidth = fcBrowseRowLen

            .pcBrowQuery = lcSqlStatement
            .pcBrowseInputString = GetBrowseInputString()
            .mbmultivalue = True
        End With

        AddHandler lofrmCommonBrowse.grconBrowse.DataSourceChanged, AddressOf moTerminalForm.grConFirmDetails_DataSourceChanged

        Dim ldrResult As DialogResult = lofrmCommonBrowse.ShowDialog(moTerminalForm)
        ' A Nothing return leads to this early exit, which repeats the handler removal and Dispose
        ' of the normal path.
        If lofrmCommonBrowse.pcBrowRetString Is Nothing Then
            RemoveHandler lofrmCommonBrowse.grconBrowse.DataSourceChanged, AddressOf moTerminalForm.grConFirmDetails_DataSourceChanged
            lofrmCommonBrowse.Dispose()
            Exit Sub
        End If

        lcResultArray = Split(lofrmCommonBrowse.pcBrowRetString, ModCommon.cnComma)
        If lcResultArray.Count > 0 Then
            ' The focused row's code column value goes into the fcFindBrowseCls…fcClosedBracket
            ' expression; the first comma-separated value is what FindIndex locates.
            lcBrowseName = lofrmCommonBrowse.grvwBrowse.GetRowCellValue(lofrmCommonBrowse.grvwBrowse.FocusedRowHandle, lofrmCommonBrowse.grvwBrowse.Columns(cnFldCode))
            Dim lcStatus As String = fcFindBrowseCls & lcBrowseName & fcClosedBracket
            moTerminalForm.FindIndex(lcStatus, lcResultArray(0), True, False)
        End If

        RemoveHandler lofrmCommonBrowse.grconBrowse.DataSourceChanged, AddressOf moTerminalForm.grConFirmDetails_DataSourceChanged

        lofrmCommonBrowse.Dispose()
        lofrmCommonBrowse = Nothing
    End Sub
    ''' <summary>
    ''' The funciton is used to GetDisplayQuery_Helper
    ''' </summary>
    ''' <param name="lnQuerySeq">lnQuerySeq</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function GetDisplayQuery_Helper(Optional ByVal lnQuerySeq As Integer = 2) As String
        ' Only 3 picks fcColNmDisplay/fcTbleNameForFD; any other value, including the default 2
        ' that both callers here pass, gets fcCanDisp/fcCanDispFrm.
        If lnQuerySeq = 3 Then
            Return moTerminalForm.GetProperValue(fcColNmDisplay, fcTbleNameForFD, "")

        Else
            Return moTerminalForm.GetProperValue(fcCanDisp, fcCanDispFrm, "")
        End If
    End Function
    ''' <summary>
    ''' The funciton is used to GetZonesQuery_Helper
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function GetZonesQuery_Helper() As String
        ' Firm numbers arrive as a comma-separated string; an empty string means no firm filter
        ' and no client count in the query.
        Dim lcFirm As String = moTerminalForm.GetFirmExistence().GetFirmNumber_Brok(DbConstParam)

        Dim lcSqlStatement As String = String.Empty
        If moTerminalForm.GetDBLinkName() = ModCommon.cnDfltDBLink Then


            lcSqlStatement = fcZoneMast

        Else
            lcSqlStatement = fcSelectZoneCls _
                & moTerminalForm.GetProperValue(fcZones, fcZones52, "") _
                & fcDbLinkSep _
                & moTerminalForm.GetDBLinkName()


        End If

        ''Use of Firm No by exchange for multiple DP
        If Not lcFirm.Equals(String.Empty) Then
            ' The firm list sits between fcSqInBrac and fcclosdBrcktWtESB, after the firm column
            ' that GetProperValue chooses.
            lcSqlStatement &= fcFirmWhereCls & moTerminalForm.GetProperValue(fcFirmNumber, cnFldFirmNo, "") _
           & fcSqInBrac & lcFirm _
           & fcclosdBrcktWtESB
        End If

        lcSqlStatement &= fcWhereSBWrc1Cls

        If Not lcFirm.Equals(String.Empty) Then
            ' The number of firms is appended as text; for example "101,102,105" splits into 3
            ' pieces and adds "3".
            lcSqlStatement &= fcClientCount & lcFirm.Split(","c).Count.ToString
        End If

        lcSqlStatement &= fcclRNQCommaS


        Return lcSqlStatement
    End Function


    ''' <summary>
    ''' Returns True only when the success flag matches, with the trimmed message in lcReturnMsg;
    ''' both failure branches show lcReturnMsg in a message box owned by the form and return False.
    ''' </summary>
    Public Function CallProcedure_Helper(ByRef lcReturnMsg As String) As Boolean

        Dim loSPParams As ArrayList = New ArrayList
        AddSPParam(loSPParams)

        Dim loReturn As Object = doCallSPDb(GetSavePvdrString(), loSPParams, ModCommon.goClientAuth, ModCommon.gcSessionId, ModCommon.gcLoginInfo(0), 1L)


        ' Success depends on what GetValue(0, 2) returns; the message is element 1 of the result
        ' text split on fTILD.
        If loReturn.GetValue(0, 2) = fcSuccessFlag Then
            Dim lsReturnSplit As String()
            lsReturnSplit = Split(CStr(loReturn), fTILD)
            lcReturnMsg = lsReturnSplit(1).Trim()


        Else
            If CBool(loReturn.HasError(fcHasErrorKey)) Then
                Dim lsReturnSplit As String()
                lsReturnSplit = CType(loReturn.MessageCol(fcMessageKey), String())
                ' The message starts six characters past the first fcHyphen: a hyphen at index 4
                ' gives Substring(10), and with no hyphen IndexOf returns -1, so it starts at 5.
                lcReturnMsg = lsReturnSplit(0).Substring(lsReturnSplit(0).IndexOf(fcHyphen) + 6)
                Dim ldrResult As DialogResult = ModCommon.ShowMessage(lcReturnMsg, Nothing, MessageBoxButtons.OK, MessageBoxIcon.Information, moTerminalForm)
                Return False
            Else
                ' Without the error key, the whole return value converted to String is shown as
                ' the message.
                lcReturnMsg = loReturn
                Dim ldrResult As DialogResult = ModCommon.ShowMessage(lcReturnMsg, Nothing, MessageBoxButtons.OK, MessageBoxIcon.Information, moTerminalForm)
                Return False
            End If
        End If

        Return True
    End Function
    ''' <summary>
    ''' The funciton is used to GetSaveString
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function GetSavePvdrString() As String
        ' Names the stored procedure that doCallSPDb runs for the save.
        Return moTerminalForm.GetProperValue(f86386, fFrmMstInsrt, "")
    End Function
    ''' <summary>
    ''' The funciton is used to GetSearchFieldList
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function GetSearchFieldList() As String
        Return moTerminalForm.GetProperValue(fcSeaColmList2, fcSearFildList2, "")
    End Function
    ''' <summary>
    ''' The funciton is used to GetBrowseInputString
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function GetBrowseInputString() As String
        Return moTerminalForm.GetProperValue(f86627, f86628, "")
    End Function

    ''' <summary>
    ''' Adds the parameters for the stored procedure call
    ''' </summary>
    ''' <param name="loSPParam"></param>
    ''' <remarks></remarks>
    Private Sub AddSPParam(ByRef loSPParam As ArrayList)


        ' Entries are prefix-plus-value strings added in a fixed order; in VB concatenation a
        ' Nothing EditValue adds only its prefix.
        With loSPParam
            .Add(fstp1)
            .Add(fcTp & moTerminalForm.Firms)
            .Add(Zn & moTerminalForm.leZoneCode.EditValue)

            .Add(f86700 & moTerminalForm.ctxtRegionCode.Text)
            .Add(f86718 & moTerminalForm.ctxtRegionName.Text)
            .Add(f86023 & moTerminalForm.ctxtAdd1.Text)
            .Add(f86024 & moTerminalForm.ctxtAdd2.Text)
            .Add(f86025 & moTerminalForm.ctxtAdd3.Text)
            ' Only the LD depository adds this entry, built from the first four characters of
            ' gcCurrentDpId; an id shorter than four characters makes Substring throw.
            If moTerminalForm.CurrentDp.Equals(CCMDPBase.Depository.LD) Then
                .Add(f86755 & ModCommon.gcCurrentDpId.Substring(0, 4))
            End If
            ' mCucat is always the last entry, after the optional depository id.
            .Add(fpamnt1 & moTerminalForm.mCucat)

        End With
    End Sub

End Class
