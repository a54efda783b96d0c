' Routes the form's operation commands to handlers. Browse and find each get a query from
' objclsLdmasterDetails.getConScripBrok, show a modal common dialog, split the string it returns
' and pass the second part (inside a filter) and the first part to FindIndex. Delete, edit and
' save call existing routines, while Excel, exit and refresh do nothing. Option Compare Text makes
' the string comparisons here case-insensitive.
Option Compare Text

Partial Public Class frmDisplayConScripBrok
    Inherits FrmLdBase
    Implements IZensatroOperation
    Implements IOperationRole
    Dim objclsLdmasterDetails As TORVEDOR.clsLdmasterdetails

    Public Sub frmBrowse() Implements IZensatroOperation.frmBrowse
        Dim Wherein As String = objclsLdmasterDetails.getConScripBrok(pcLoggedUser, 1, "", "", pcDBType, pcDBConnectionType)
        Dim frmBrwBrok As New FrmCommonBrowse
        With frmBrwBrok
            .pcBrowFormCap = getRes(4194)
            .pcColWidth = getRes(4213)
            .pcBrowQuery = Wherein
            .pcBrowseInputString = getRes(4926106)
            .mbmultivalue = True
            .ShowDialog(Me)
            ' A Nothing return string ends the browse without searching.
            If .pcBrowRetString Is Nothing Then
                Return
            End If
        End With
        Dim retValues As String() = Split(frmBrwBrok.pcBrowRetString, getRes(4386), -1, CompareMethod.Text)
        ' Fewer than two parts means there is no usable selection. For parts "K" and "V", the
        ' filter is getRes(4389) & "V" & getRes(4414), and "K" is the value passed.
        If retValues.Count > 1 Then
            Dim sqlwhere As String = getRes(4389) & retValues(1) & getRes(4414)
            FindIndex(sqlwhere, retValues(0), True, False)
        End If
    End Sub
    Public Sub frmDelete() Implements IZensatroOperation.frmDelete
        delConScripBrok()
    End Sub

    Public Sub frmEdit() Implements IZensatroOperation.frmEdit
        CArabicEdit()
    End Sub

    Public Sub frmExcel() Implements IZensatroOperation.frmExcel
    End Sub

    Public Sub frmExit() Implements IZensatroOperation.frmExit
    End Sub

    Public Sub frmFind() Implements IZensatroOperation.frmFind
        Dim Where As String = objclsLdmasterDetails.getConScripBrok(pcLoggedUser, 4, "", "", pcDBType, pcDBConnectionType)
        ' Only for this connection type is the query decrypted and cut at the getRes(38018)
        ' separator, keeping the text before it.
        If pcDBConnectionType = getRes(38015) Then
            Where = CCMService.Common.CommonCryptoEngine.DecryptSql(Where, getRes(69177))
            Dim FromTo As String() = Split(Where, getRes(38018), -1, CompareMethod.Text)
            Where = FromTo(0)
        End If
        Dim frmSearch As New frmCommonSearch
        frmSearch.pcSearchFormCap = getRes(5223)
        With frmSearch
            .pcColWidth = getRes(5242)
            .Height = 348
            .SearchSQL = Where
            If pcDBType = getRes(2193) Then
                .SearchFiledsList = getRes(4926151)
            Else
                .SearchFiledsList = getRes(4926499)
            End If
            .ShowDialog(Me)
        End With
        Dim retstring As String() = Split(frmSearch.pcSearchRetString, getRes(5304), -1, CompareMethod.Text)
        ' The second part fills the getRes(5406) format template. A single part skips the lookup.
        If retstring.Count > 1 Then
            FindIndex(String.Format(getRes(5406), retstring(1)), retstring(0), True, False)
        End If
    End Sub

    Public Sub frmRefresh() Implements IZensatroOperation.frmRefresh
    End Sub

    Public Sub frmSave() Implements IZensatroOperation.frmSave
        SaveData()
    End Sub

    Public Function GetOperationRole() As CCMRole Implements IOperationRole.GetOperationRole
        Return New CCMRole(getRes(4926797), getRes(4926844), getRes(4926893), Me)
    End Function
End Class
