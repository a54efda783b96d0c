' Checks a code typed into a DevExpress text editor or grid cell against the firms selected on a
' host form, and offers a search dialog listing only codes shared by all selected firms. The host
' form is held late-bound in moFormObj and must expose GetFirmNumber, mCucat, moCcmTooltip and
' chkCboEditFirmNo. CodeExitsInFirm_Common first requires a firm selection, then queries the given
' table by code and demands a matching row for each selected firm. Any failure shows a tooltip and
' clears code and name through SetTxt.
Option Compare Text
Imports System.Windows.Forms
Public Class FirmExistence

    ''' <summary>
    ''' Every member access on this object is late-bound, so a missing member fails only at run
    ''' time; the parameterless constructor leaves it Nothing.
    ''' </summary>
    Public moFormObj As Object
    Sub New()

    End Sub

    Sub New(pFormObj As Object)
        moFormObj = pFormObj
    End Sub

    Public Function GetFirmNumber_Brok(Optional pcSeparator As String = "','") As String

        Dim lvalue = moFormObj.GetFirmNumber(pcSeparator, moFormObj.mCucat)

        If lvalue.Equals(String.Empty) Then
            Return String.Empty
        Else

            ' Cuts from the last comma onward and adds a leading quote, e.g. a host value A','B','
            ' becomes 'A','B' for an SQL IN list.
            lvalue = lvalue.Substring(0, lvalue.LastIndexOf(","))
            Return "'" & lvalue

        End If
    End Function

    ''' <summary>
    ''' pcFirm only changes the tooltip wording; the check itself is just whether the host's firm
    ''' list is empty.
    ''' </summary>
    Public Function CheckFirmSelected(pcCode As String, Optional pcFirm As String = "Firm") As Boolean
        Dim lcFirmNumber = moFormObj.GetFirmNumber
        If lcFirmNumber.Equals(String.Empty) Then
            moFormObj.moCcmTooltip.ShowToolTip(moFormObj.chkCboEditFirmNo, "Select " & pcFirm & "(s) First for " & pcCode & " selection.")
            Return False
        Else
            Return True
        End If
    End Function

    Public Function CodeExitsInFirm_Common(ByRef pcCode As Object, ByRef pcName As Object, pcTableName As String, pcCodeName As String, pcControl As Object) As Boolean
        Dim lcMessage, lcFirmNumber As String
        Dim loDatTmp As New DataTable
        ' For a TextEdit, pcCode and pcName hold the text values themselves; otherwise pcControl
        ' is used as a grid view and they are column names in its focused row.
        If TypeOf (pcControl) Is DevExpress.XtraEditors.TextEdit Then
            If pcCode.Trim.Equals(String.Empty) Then
                pcName = String.Empty
                Return False
            End If
        Else
            ' With no focused row nothing is checked and the code counts as valid.
            If pcControl.FocusedRowHandle < 0 Then Return True
            If pcControl.GetRowCellValue(pcControl.FocusedRowHandle, pcCode).ToString.Trim.Equals(String.Empty) Then
                pcControl.SetRowCellValue(pcControl.FocusedRowHandle, pcName, String.Empty)
                Return False
            End If
        End If
        If Not CheckFirmSelected(pcCodeName) Then
            SetTxt(pcCode, pcName, Nothing, Nothing, pcControl)
            Return False
        End If


        lcFirmNumber = moFormObj.GetFirmNumber
        lcMessage = " select oowncode, fibsacct,firmNumber  FROM " & pcTableName & " where trim(oowncode) = '"
        If TypeOf (pcControl) Is DevExpress.XtraEditors.TextEdit Then
            ' Doubling single quotes keeps the typed code inside the SQL string literal.
            lcMessage &= pcCode.Trim.Replace("'", "''") & "'"
        Else
            lcMessage += pcControl.GetRowCellValue(pcControl.FocusedRowHandle, pcCode).ToString.Trim.Replace("'", "''") & "'"
        End If
        loDatTmp = generalmodule.GetDataTable(lcMessage)

        If loDatTmp.Rows.Count = 0 Then
            CodeExitsInFirm_ShowMessage(pcCode, pcName, pcControl, " " & pcCodeName & " doesn't exist. ")
            Return False
        ElseIf loDatTmp.Rows.Count > 0 Then
            ' Keeps only rows whose FIRMNUMBER appears in the tilde-separated list of selected
            ' firms.
            Dim query = From row In loDatTmp.Rows
                        Where lcFirmNumber.Split("~").Contains(row("FIRMNUMBER"))

            ' E.g. selected firms 1~2 with rows for firms 1 and 3 give one match against two
            ' firms, so the code is rejected.
            If query.Count <> lcFirmNumber.Split("~").Count Then
                CodeExitsInFirm_ShowMessage(pcCode, pcName, pcControl, " " & pcCodeName & " not present for selected Firm(s). ")
                Return False
            Else
                ' Code and name come from the first matching row.
                SetTxt(pcCode, pcName, query(0)("OOWNCODE"), query(0)("FIBSACCT"), pcControl)
            End If
        End If
        Return True
    End Function


    Public Sub ScripSearch(ByRef pCode As Object, ByRef pName As Object, ByRef pControl As Object)
        Dim lcSqlTmp, lcFirmNumber As String
        If Not CheckFirmSelected("Scrip") Then
            Exit Sub
        End If
        lcFirmNumber = GetFirmNumber_Brok()
        ' The HAVING count must equal the comma-separated entry count of the firm list, e.g.
        ' 'A','B' gives 2, so only scrips found under every listed firm are offered.
        lcSqlTmp = " SELECT oowncode as ""ScripCode"", fibsacct as ""ScripName""  FROM COMPANY@cmldlink " &
            " where FirmNumber in (" & lcFirmNumber & ")" &
            " group by oowncode, fibsacct " &
            " having count(oowncode) = " & lcFirmNumber.Split(",").Count.ToString ' should be Firm count here.

        Dim loSearch As New frmCommonSearch
        Dim lcReturn() As String
        With loSearch
            .pcSearchFormCap = "Find : Scrip Code"
            With loSearch
                .pcColWidth = "100,200"
                .Height = 348
                .SearchSQL = lcSqlTmp
                .OrderBy = " order by oowncode "
                .SearchFiledsList = "LD-Scrip Code§COMPANY.oowncode¥LD-Scrip Name§COMPANY.fibsacct "
                .ShowDialog(moFormObj)
            End With
            ' The dialog result is split on ¥ into code and name; with fewer than two parts the
            ' fields stay as they were.
            lcReturn = Split(.pcSearchRetString, "¥")
            If lcReturn.Count > 1 Then
                SetTxt(pCode, pName, lcReturn(0).ToString, lcReturn(1).ToString, pControl)
            End If
        End With
    End Sub

    Public Sub CodeExitsInFirm_ShowMessage(ByRef pcCode As Object, ByRef pcName As Object, pcControl As Object, pcMsg As String)
        If TypeOf (pcControl) Is DevExpress.XtraEditors.TextEdit Then
            moFormObj.moCcmTooltip.ShowToolTip(pcControl, pcMsg)
        Else
            ' Grid controls use the tooltip overload that targets the focused row and the pcCode
            ' column.
            moFormObj.moCcmTooltip.ShowToolTip(pcMsg, pcControl, pcControl.FocusedRowHandle, pcCode)
        End If
        SetTxt(pcCode, pcName, Nothing, Nothing, pcControl)
    End Sub

    Public Sub SetTxt(ByRef pcCode As Object, ByRef pcName As Object, Optional pcCodeValue As String = Nothing, Optional pcNameValue As String = Nothing, Optional ByRef pControl As Object = Nothing)
        ' Nothing becomes an empty string, so callers clear both fields by omitting the values.
        Dim lcCode = IIf(pcCodeValue Is Nothing, String.Empty, pcCodeValue)
        Dim lcName = IIf(pcNameValue Is Nothing, String.Empty, pcNameValue)

        ' A TextEdit target writes back through ByRef; a grid target writes the focused row's
        ' cells instead.
        If TypeOf (pControl) Is DevExpress.XtraEditors.TextEdit Then
            pcCode = lcCode
            pcName = lcName
        Else
            If pControl.FocusedRowHandle < 0 Then Exit Sub
            pControl.SetRowCellValue(pControl.FocusedRowHandle, pcCode, lcCode)
            pControl.SetRowCellValue(pControl.FocusedRowHandle, pcName, lcName)
        End If
    End Sub
End Class
