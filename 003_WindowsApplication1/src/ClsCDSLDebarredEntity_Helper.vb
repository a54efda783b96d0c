' Builds the SQL text and field lists that the debarred-entity master form uses for
' TBLDEBARRED_CDSL, working entirely through the form handed to the constructor. Query builders
' call GetTohrough and splice its value into the WHERE text, then pass the SQL to a combo fill, a
' browse dialog or a search dialog. A dialog's result is split into fields, and the debarred code
' goes back to the form's FindIndex as a quoted filter. SaveData gathers the form's inputs as
' FIELD=value strings for lSaveData and shows the message it returns. Option Compare Text makes
' the string equality checks against gcCDSL and TohrougHCDSL case-insensitive.
Option Compare Text

Imports System.Runtime.InteropServices

Public Class ClsCDSLDebarredEntity_Helper
    ''' <summary>
    ''' Every method reads controls and state from this form and calls back into it, so the
    ''' constructor must receive a non-null form before any other member is used.
    ''' </summary>
    Private lFrmDebarredMast As FrmCDSLDebarredEntityMaster
    Public Sub New(ByVal pFrmDebarredMast As FrmCDSLDebarredEntityMaster)
        lFrmDebarredMast = pFrmDebarredMast
    End Sub
    ''' <summary>
    ''' Not cached: each query builder calls it several times, and each call asks the form's
    ''' GetProperValue again.
    ''' </summary>
    Private Function GetTohrough() As String
        Return lFrmDebarredMast.GetProperValue("", gcCDSL, TohrougHCDSL)
    End Function
    Friend Sub BindFirmNo()

        ' Joins CUCAT, DEBARRED_CODE, NAME and ADDRESS1 with " - " into a single FIRMNO column, so
        ' each combo entry shows all four values as one text.
        Dim lcFirmNoQry As String = "SELECT CUCAT||' - '||DEBARRED_CODE||' - '||NAME||' - '||ADDRESS1 AS FIRMNO FROM TBLDEBARRED_CDSL A " & _
        " WHERE TOHROUGH = '" & "" & IIf(GetTohrough() = gcCDSL, "" & "' AND DEBARRED_CODE LIKE '" & GetTohrough() & "%'", "' AND DEBARRED_CODE LIKE '" & GetTohrough()) & "%') ORDER BY DEBARRED_CODE "
        ' FIRMNO is the only column bound, and the rows come back ordered by DEBARRED_CODE.
        lFrmDebarredMast.FillDNFillDisplay(lcFirmNoQry, New String() {"FIRMNO"}, lFrmDebarredMast.chkCboEditFirmNo, Nothing)
    End Sub

    ''' <summary>
    ''' A pnQrytype of 3, the default, selects the basic entity columns; any other value takes the
    ''' Else branch, which adds the CDSL-specific demat and PAC_DP columns.
    ''' </summary>
    Friend Function GetQueryforFrmCommonSearch(Optional ByVal pnQrytype As Integer = 3) As String
        Dim lcQry As String = ""
        If pnQrytype = 3 Then
            ' Both branches append the same SELECT head, so the TOHROUGH value does not change the
            ' column list here.
            If GetTohrough() = TohrougHCDSL Then
                lcQry = lcQry & "SELECT TOHROUGH AS TOHROUGH,CUCAT AS CUCAT,DEBARRED_CODE AS DEBARRED_CODE,"
            Else
                lcQry = lcQry & "SELECT TOHROUGH AS TOHROUGH,CUCAT AS CUCAT,DEBARRED_CODE AS DEBARRED_CODE,"
            End If
            lcQry = lcQry & "NAME AS ENTITY_NAME,TO_CHAR(START_DATE,'DD/MM/YYYY') AS START_DATE,"
            lcQry = lcQry & "ADDRESS1 AS ADDRESS1,ADDRESS2 AS ADDRESS2,ADDRESS3 AS ADDRESS3,"
            lcQry = lcQry & "CITY AS CITY,TO_CHAR(END_DATE,'DD/MM/YYYY') AS END_DATE,"
            lcQry = lcQry & "PINCODE AS PINCODE,PAN AS PAN,TELEPHONE1 AS TELEPHONE1,TELEPHONE2 AS TELEPHONE2,REMARK AS REMARK"


            ' The IIf picks between two forms of the DEBARRED_CODE LIKE text depending on whether
            ' GetTohrough equals gcCDSL; both forms embed GetTohrough's value.
            lcQry &= " FROM TBLDEBARRED_CDSL A " & _
            " WHERE TOHROUGH = '" & "" & IIf(GetTohrough() = gcCDSL, "" & "' AND DEBARRED_CODE LIKE '" & GetTohrough() & "%'", "' AND DEBARRED_CODE LIKE '" & GetTohrough()) & "%')"
            lcQry &= "" & IIf(GetTohrough() = gcCDSL, "" & GetTohrough() & "%'", "" & GetTohrough()) & "" & ""
        Else
            ' Resets the text so this branch builds its query from scratch.
            lcQry = ""
            If GetTohrough() = TohrougHCDSL Then
                lcQry = lcQry & "SELECT TOHROUGH AS TOHROUGH,CUCAT AS CUCAT,DEBARRED_CODE AS DEBARRED_CODE,"
                lcQry = lcQry & ""
            Else
                lcQry = lcQry & "SELECT TOHROUGH AS TOHROUGH,CUCAT AS CUCAT,DEBARRED_CODE AS DEBARRED_CODE,"
            End If
            lcQry = lcQry & "NAME AS ENTITY_NAME,TO_CHAR(START_DATE,'DD/MM/YYYY') AS START_DATE,"
            lcQry = lcQry & "CITY AS CITY,TO_CHAR(END_DATE,'DD/MM/YYYY') AS END_DATE,"
            lcQry = lcQry & "PINCODE AS PINCODE,PAN AS PAN,TELEPHONE1 AS TELEPHONE1,TELEPHONE2 AS TELEPHONE2,REMARK AS REMARK,"
            lcQry = lcQry & "CITADEL_SCRIP_CDSL AS CITADEL_SCRIP_CDSL,LOCKED_IN_DEMAT_CDSL_HO AS LOCKED_IN_DEMAT_CDSL_HO,LOCKED_IN_DEMAT_PAC_DP AS LOCKED_IN_DEMAT_PAC_DP,"
            lcQry = lcQry & "SUSPENSE_DEMAT_PAC_DP AS SUSPENSE_DEMAT_PAC_DP,SELF_DP_DEMAT_PAC_DP AS SELF_DP_DEMAT_PAC_DP,"
            lcQry = lcQry & "RECLAIM_DEMAT_PAC_DP AS RECLAIM_DEMAT_PAC_DP,XCL_CLOSE_DEMAT_PAC_DP AS XCL_CLOSE_DEMAT_PAC_DP,"
            lcQry = lcQry & "NON_CLEARING_NCL_DEMAT_PAC_DP AS NON_CLEARING_NCL_DEMAT_PAC_DP,DEMAT_SLB_PAC_DP AS DEMAT_SLB_PAC_DP,"
            lcQry = lcQry & "REMAT_SLB_PAC_DP AS REMAT_SLB_PAC_DP,DEMAT_ELB_PAC_DP AS DEMAT_ELB_PAC_DP,REMAT_ELB_PAC_DP AS REMAT_ELB_PAC_DP,"
            lcQry = lcQry & "REMAT_CLOSE_OUT_PAC_DP AS REMAT_CLOSE_OUT_PAC_DP, MTF_PAC_DP AS MTF_PAC_DP,"
            lcQry = lcQry & "ADDRESS1 AS ADDRESS1,ADDRESS2 AS ADDRESS2,ADDRESS3 AS ADDRESS3,"
            lcQry = lcQry & ""
            lcQry = lcQry & "PINCODE AS PINCODE,PAN AS PAN,TELEPHONE1 AS TELEPHONE1,TELEPHONE2 AS TELEPHONE2,REMARK AS REMARK"


            lcQry &= " FROM TBLDEBARRED_CDSL A " & _
            " WHERE TOHROUGH = '" & "" & IIf(GetTohrough() = gcCDSL, "" & "' AND DEBARRED_CODE LIKE '" & GetTohrough() & "%'", "' AND DEBARRED_CODE LIKE '" & GetTohrough()) & "%')"
            lcQry &= "" & IIf(GetTohrough() = gcCDSL, "" & GetTohrough() & "%'", "" & GetTohrough()) & "" & ""
        End If

        Return lcQry
    End Function

    ''' <summary>
    ''' Opens a modal browse dialog over the basic column set and, if a row is returned, moves the
    ''' master form to that debarred code.
    ''' </summary>
    Friend Sub SetBrowseForm()
        Dim lcBrowString As String = ""
        If GetTohrough() = TohrougHCDSL Then
            lcBrowString = lcBrowString & "SELECT TOHROUGH AS TOHROUGH,CUCAT AS CUCAT,DEBARRED_CODE AS DEBARRED_CODE,"
        Else
            lcBrowString = lcBrowString & "SELECT TOHROUGH AS TOHROUGH,CUCAT AS CUCAT,DEBARRED_CODE AS DEBARRED_CODE,"
        End If
        lcBrowString &= "NAME AS ENTITY_NAME,TO_CHAR(START_DATE,'DD/MM/YYYY') AS START_DATE," & _
            "ADDRESS1 AS ADDRESS1,ADDRESS2 AS ADDRESS2,ADDRESS3 AS ADDRESS3," & _
            "CITY AS CITY,TO_CHAR(END_DATE,'DD/MM/YYYY') AS END_DATE," & _
            "PINCODE AS PINCODE,PAN AS PAN,TELEPHONE1 AS TELEPHONE1,TELEPHONE2 AS TELEPHONE2,REMARK AS REMARK" & _
            " FROM TBLDEBARRED_CDSL A " & _
            " WHERE TOHROUGH = '" & "" & IIf(GetTohrough() = gcCDSL, "" & "' AND DEBARRED_CODE LIKE '" & GetTohrough() & "%'", "' AND DEBARRED_CODE LIKE '" & GetTohrough()) & "" & _
            IIf(GetTohrough() = gcCDSL, "" & GetTohrough() & "%'", "" & GetTohrough()) & "" & ""
        Dim loBrowse As New FrmCommonBrowse()
        Dim lcBrowseArry() As String
        With loBrowse
            .pcBrowFormCap = "CDSL Debarred Code Search"
            .pcBrowQuery = lcBrowString
            ' Multi-value mode makes the dialog return the selected row as one "|"-separated
            ' string.
            .mbmultivalue = True
            .ShowDialog(lFrmDebarredMast)
        End With

        ' The string is split before the empty check; element 1 is read as DEBARRED_CODE, so a
        ' non-empty result must hold at least two "|"-separated parts.
        lcBrowseArry = Split(loBrowse.pcBrowRetString, "|", , CompareMethod.Text)

        If loBrowse.pcBrowRetString <> "" Then
            Dim lcFindStr As String
            ' Quoting the value keeps an apostrophe in a code from ending the filter literal
            ' early.
            lcFindStr = String.Format("DEBARRED_CODE='{0}'", QuoteFilterValue(lcBrowseArry(1)))
            lFrmDebarredMast.FindIndex(lcFindStr, Nothing, True, True)
        End If
        ' Disposed only after pcBrowRetString has been read, because the result is taken from the
        ' dialog object itself.
        loBrowse.Dispose()
    End Sub

    ''' <summary>
    ''' Same flow as SetBrowseForm, but through the search dialog, which offers searching by
    ''' Debarred Code or Entity Name.
    ''' </summary>
    Friend Sub SetSearchForm()
        Dim lcSearchString As String = ""
        lcSearchString = "SELECT TOHROUGH AS TOHROUGH,CUCAT AS CUCAT,DEBARRED_CODE AS DEBARRED_CODE," & _
            "NAME AS ENTITY_NAME,TO_CHAR(START_DATE,'DD/MM/YYYY') AS START_DATE," & _
            "ADDRESS1 AS ADDRESS1,ADDRESS2 AS ADDRESS2,ADDRESS3 AS ADDRESS3," & _
            "CITY AS CITY,TO_CHAR(END_DATE,'DD/MM/YYYY') AS END_DATE," & _
            "PINCODE AS PINCODE,PAN AS PAN,TELEPHONE1 AS TELEPHONE1,TELEPHONE2 AS TELEPHONE2,REMARK AS REMARK" & _
            " FROM TBLDEBARRED_CDSL A " & _
            " WHERE TOHROUGH = '" & "" & IIf(GetTohrough() = gcCDSL, "" & "' AND DEBARRED_CODE LIKE '" & GetTohrough() & "%'", "' AND DEBARRED_CODE LIKE '" & GetTohrough()) & "%')"
        Dim loSearch As New frmCommonSearch()
        Dim lcSearchArray() As String
        With loSearch
            .pcSearchFormCap = "CDSL Debarred Code Search"
            .SearchFiledsList = "Debarred Code,Entity Name"
            .SearchSQL = lcSearchString
            .ShowDialog(lFrmDebarredMast)
        End With

        ' Microsoft.VisualBasic.Split returns one empty element for an empty string, so a dialog
        ' that returns nothing reaches the check below with lcSearchArray(0) equal to "".
        lcSearchArray = Split(loSearch.pcSearchRetString, ConTextField, , CompareMethod.Text)

        ' Here the code is element 0, unlike the browse result, and FindIndex gets False as its
        ' last argument instead of True.
        If lcSearchArray.Count > 0 AndAlso lcSearchArray(0) <> "" Then lFrmDebarredMast.FindIndex(String.Format("DEBARRED_CODE='{0}'", QuoteFilterValue(lcSearchArray(0))), Nothing, True, False)
        loSearch.Dispose()
    End Sub
    ''' <summary>
    ''' Doubles each single quote so the value can sit inside a quoted filter: O'Neil becomes
    ''' O''Neil. Nothing becomes an empty string.
    ''' </summary>
    Private Shared Function QuoteFilterValue(ByVal pcValue As String) As String
        If pcValue Is Nothing Then Return ""
        Return pcValue.Replace("'", "''")
    End Function
    ''' <summary>
    ''' The first list entry is ViewState; every later entry is a "FIELD=value" string.
    ''' </summary>
    Friend Sub SaveData()
        Dim ArryCollect As New ArrayList
        Dim lcRes As String
        ArryCollect.Add(ViewState)
        ArryCollect.Add(gcCUCAT & "=" & lFrmDebarredMast.mCucat)

        ' TOHROUGH is always sent with an empty value.
        ArryCollect.Add(gcTohrough & "=")
        ' DEBARRED_CODE is sent only when GetTohrough equals TohrougHCDSL, and it is empty
        ' whenever mCucat is empty.
        If GetTohrough() = TohrougHCDSL Then
            If lFrmDebarredMast.mCucat = "" Then
                ArryCollect.Add("DEBARRED_CODE=")
            Else
                ArryCollect.Add("DEBARRED_CODE=" & lFrmDebarredMast.moDebarredCode)
            End If
        End If

        ArryCollect.Add("NAME=" & lFrmDebarredMast.cTxtEntityName.Text.ToString.Trim)
        ArryCollect.Add("ADDRESS1=" & lFrmDebarredMast.cTxtAddress1.Text.ToString.Trim)
        ArryCollect.Add("ADDRESS2=" & lFrmDebarredMast.cTxtAddress2.Text.ToString.Trim)
        ArryCollect.Add("ADDRESS3=" & lFrmDebarredMast.cTxtAddress3.Text.ToString.Trim)
        ArryCollect.Add("CITY=" & lFrmDebarredMast.cTxtCity.Text.ToString.Trim)
        ArryCollect.Add("PINCODE=" & lFrmDebarredMast.cTxtPinCode.Text.ToString.Trim)
        ArryCollect.Add("PAN=" & lFrmDebarredMast.cTxtPanNo.Text.ToString.Trim)
        ArryCollect.Add("TELEPHONE1=" & lFrmDebarredMast.cTxtTelephoneNO1.Text.ToString.Trim)
        ArryCollect.Add("TELEPHONE2=" & lFrmDebarredMast.cTxtTelephoneNo2.Text.ToString.Trim)

        ' The custom format takes its month abbreviation from the current culture, e.g. a start
        ' date of 5 March 2024 is sent as 05-Mar-2024 under an English culture.
        ArryCollect.Add("START_DATE=" & lFrmDebarredMast.DtStartDate.DateTime.ToString("dd-MMM-yyyy"))
        ArryCollect.Add("END_DATE=" & lFrmDebarredMast.DtEndDate.DateTime.ToString("dd-MMM-yyyy"))

        lcRes = ""
        ' lcRes is read as a two-character status code followed by the message text, so it must be
        ' at least two characters long or the Substring calls below throw.
        lcRes = lSaveData(GetArryStringReplcDebarred(), ArryCollect, lcTableNm, gcKeyFieldName, gcKeyValues(0), 1)
        ' Cleared whether the save succeeded or failed, so the next save sees an empty mCucat
        ' unless the form sets it again.
        lFrmDebarredMast.mCucat = ""
        If lcRes.Substring(0, 2) <> ClsConst.Success Then
            ShowMessageBox(lcRes.Substring(2), Nothing, MessageBoxButtons.OK, MessageBoxIcon.Information, lFrmDebarredMast)
        Else
            ShowMessageBox(lcRes.Substring(2), Nothing, MessageBoxButtons.OK, MessageBoxIcon.Information, lFrmDebarredMast)

        End If
    End Sub
    ''' <summary>
    ''' Its result is the first argument to lSaveData in SaveData.
    ''' </summary>
    Private Function GetArryStringReplcDebarred() As String
        Return lFrmDebarredMast.GetProperValue("", gcCUCAT, "TOHROUGH")
    End Function
End Class
