' Checks that a code typed on a host form exists in every firm selected there, and fills the code
' and name targets from the matching row. Every method works through the late-bound moFormObj,
' which supplies GetFirmNumber, FirmControl, frmMessage and Remoting. A target control is either a
' TextEdit, whose values come back through ByRef arguments, or a grid object that exposes
' Grid_Active_Column, Grid_Textbox_Changed and Grid_SetText. Failures go through
' CodeExitsInFirm_ShowMessage, which clears the targets through SetTxt. Under Option Compare Text,
' "=" string tests such as the "Test" check ignore case.
Option Compare Text
Imports WindowsApplication1.FunctionUtility
Public Class FirmExistence

    ''' <summary>
    ''' Holds the host form. Only New(pFormObj) sets it; after the parameterless constructor it
    ''' stays Nothing, so any method call fails.
    ''' </summary>
    Public moFormObj
    Public Sub New()

    End Sub

    Public Sub New(ByVal pFormObj As Object)
        moFormObj = pFormObj
    End Sub


    ''' <summary>
    ''' Cuts the joined firm list at its last comma and adds a leading quote. For example, a
    ''' returned "A','B','" becomes "'A','B'". The text must contain a comma for Substring to
    ''' succeed.
    ''' </summary>
    Public Function GetFirmNumber_Brok(Optional ByVal pcSeparator As String = "','") As String
        Dim lcFirmNo As Object = moFormObj.GetFirmNumber(pcSeparator, moFormObj.FirmControl)

        If lcFirmNo.Equals(String.Empty) Then
            Return String.Empty
        End If

        lcFirmNo = lcFirmNo.Substring(0, lcFirmNo.LastIndexOf(","))
        Return "'" & lcFirmNo
    End Function


    ''' <summary>
    ''' An empty firm number means no firm is chosen, so the method shows a prompt naming pcFirm and
    ''' pcCode and returns False.
    ''' </summary>
    Public Function CheckFirmSelected(ByVal pcCode As String, Optional ByVal pcFirm As String = "Firm") As Boolean
        Dim lcFirmNo As Object = moFormObj.GetFirmNumber

        If lcFirmNo.Equals(String.Empty) Then
            moFormObj.frmMessage.Show(moFormObj.Remoting, "S‚lectionnez d'abord votre " & pcFirm & " des accŠs pour ce code " & pcCode & ".")
            Return False
        End If

        Return True
    End Function

    Public Function CodeExitsInFirm_Common(ByRef pcCode, ByRef pcName, ByVal pcTableName As String, ByVal pcCodeName As String, ByVal pcControl) As Boolean
        ' For a TextEdit, a blank code clears the name. For a grid, a negative active column means
        ' no cell is being edited, so the method passes without a lookup.
        If TypeOf pcControl Is DevExpress.XtraEditors.TextEdit Then
            If pcCode.Trim.Equals(String.Empty) Then
                pcName = String.Empty
                Return False
            End If
        ElseIf pcControl.Grid_Active_Column < 0 Then
            Return True
        Else
            Dim lcVal = pcControl.Grid_Textbox_Changed(pcControl.Grid_Active_Column, pcCode)
            If lcVal.ToString.Trim.Equals(String.Empty) Then
                pcControl.Grid_SetText(pcControl.Grid_Active_Column, pcName, String.Empty)
                Return False
            End If

        End If

        If CheckFirmSelected(pcCodeName, "Firm") = False Then
            SetTxt(pcCode, pcName, , , pcControl)
            Return False
        End If

        Dim lcFields As String

        Dim lcFirms = moFormObj.GetFirmNumber.ToString
        lcFields = "Select DY_CODE, DY_LIBELLE, DY_SOCIETY_CODE from " & pcTableName & " where DY_CODE = '"

        If TypeOf pcControl Is DevExpress.XtraEditors.TextEdit Then
            ' Doubling single quotes keeps the code inside the SQL string literal.
            lcFields &= pcCode.Trim.Replace("'", "''") & "'"
        Else
            lcFields &= pcControl.Grid_Textbox_Changed(pcControl.Grid_Active_Column, pcCode).ToString.Trim.Replace("'", "''") & "'"
        End If

        ' In the "Test" setting, a random suffix is appended and also stored in pcSearchRetString.
        ' The SQL is logged before and after it is encrypted.
        If pcApp_Setting = "Test" Then
            pcSearchRetString = CStr(Rnd())
            lcFields = lcFields & " - " & pcSearchRetString
            CCMService.Common.Logger.WriteLog(CCMService.Common.LogCategory.DEBUG,
             "Before Encryption SQL : " & lcFields)
            lcFields = CCMService.Common.CommonCryptoEngine.EncryptSql(lcFields, "EncryptHash")
            CCMService.Common.Logger.WriteLog(CCMService.Common.LogCategory.DEBUG,
            " After Encryption SQL : " & lcFields)
        End If

        Dim lcDt = Load_Data_Table(lcFields, pcApp_Setting)

        If lcDt.Rows.Count() = 0 Then
            CodeExitsInFirm_ShowMessage(pcCode, pcName, pcControl, "Ce " & pcCodeName & " n'existe pas.")
            Return False
        ElseIf lcDt.Rows.Count() > 0 Then
            Dim lcExistFirmList = From element In lcDt.Rows() Where lcFirms.Split("~").Contains(element.Item("DY_SOCIETY_CODE")) Select element

            ' Every selected firm must have a row. For example, with firms "F1~F2" and only an F1
            ' row, 1 ≠ 2 and the code is rejected.
            If lcExistFirmList.Count() <> lcFirms.Split("~").Count() Then
                CodeExitsInFirm_ShowMessage(pcCode, pcName, pcControl, "Ce " & pcCodeName & " doit etre de la meme Firm.")
                Return False
            Else
                ' The first matching row supplies the code and name that are written back.
                SetTxt(pcCode, pcName, lcExistFirmList(0)("DY_CODE"), lcExistFirmList(0)("DY_LIBELLE"), pcControl)
            End If
        End If

        Return True
    End Function

    Public Sub ScripSearch(ByRef pCode, ByRef pName, ByRef pControl)
        If CheckFirmSelected("Client") = False Then
            Exit Sub
        End If

        Dim lcCodeList As String = Me.GetFirmNumber_Brok

        ' The subquery keeps scrips whose distinct firm count equals the number of comma-separated
        ' firms. For example, "'A','B'" gives 2, so only scrips held by both firms are listed.
        Dim lcSQL As String = "SELECT DY_SCRIP_CODE 'Code', DY_SCRIP_NAME 'Name', DY_SOCIETY_CODE from TA_CPT_SCRIP where DY_SOCIETY_CODE in (" & lcCodeList & ") and " &
        "DY_SCRIP_CODE in (SELECT DY_SCRIP_CODE from TA_CPT_SCRIP where DY_SOCIETY_CODE in (" & lcCodeList & ") group by DY_SCRIP_CODE having count(distinct DY_SOCIETY_CODE) = " &
        lcCodeList.Split(",").Count().ToString & ")"

        Dim lcClientSearch As New frmCommonSearch
        lcClientSearch.pcSearchFormCap = "Rechercher Scrip"
        With lcClientSearch
            .pcColWidth = "150,400,150"
            .Height = 348
            .SearchSQL = lcSQL
            .OrderBy = "DY_SCRIP_CODE"
            .SearchFiledsList = "Code,Name,Firm"
            .ShowDialog(moFormObj)
        End With

        ' The chosen row comes back as one pFS_Seperator-joined string. Fewer than two fields
        ' means nothing was picked, so the targets are left as they were.
        Dim lcDtRow() As String = Split(lcClientSearch.pcSearchRetString, pFS_Seperator)
        If lcDtRow.Count > 1 Then
            SetTxt(pCode, pName, lcDtRow(0).ToString, lcDtRow(1).ToString, pControl)
        End If
    End Sub

    Public Sub CodeExitsInFirm_ShowMessage(ByRef pcCode, ByRef pcName, ByVal pcControl, ByVal pcMsg As String)
        If TypeOf pcControl Is DevExpress.XtraEditors.TextEdit Then
            moFormObj.frmMessage.Show(pcControl, pcMsg)
        Else
            ' Grid messages also get the active column and the code cell.
            moFormObj.frmMessage.Show(pcMsg, pcControl, pcControl.Grid_Active_Column, pcCode)
        End If

        SetTxt(pcCode, pcName, , , pcControl)
    End Sub

    ''' <summary>
    ''' Missing values become empty strings. TextEdit targets are set through ByRef, and grid
    ''' targets through Grid_SetText on the active column. A negative column changes nothing.
    ''' </summary>
    Public Sub SetTxt(ByRef pcCode, ByRef pcName, Optional ByVal pcCodeValue As String = Nothing, Optional ByVal pcNameValue As String = Nothing, Optional ByRef pControl = Nothing)
        Dim lcCodeValue = IIf(pcCodeValue Is Nothing, String.Empty, pcCodeValue)
        Dim lcNameValue = IIf(pcNameValue Is Nothing, String.Empty, pcNameValue)

        If TypeOf pControl Is DevExpress.XtraEditors.TextEdit Then
            pcCode = lcCodeValue
            pcName = lcNameValue
        ElseIf pControl.Grid_Active_Column < 0 Then
            Exit Sub
        Else
            pControl.Grid_SetText(pControl.Grid_Active_Column, pcCode, lcCodeValue)
            pControl.Grid_SetText(pControl.Grid_Active_Column, pcName, lcNameValue)
        End If

    End Sub

End Class
