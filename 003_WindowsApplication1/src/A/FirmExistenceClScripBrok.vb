' Builds the query, ordering and column strings for browsing, searching and filling a display on
' the frmDisplayClScripBrok form. Each piece is picked from two alternatives through
' GetLowerString, which reads the shared GlobalSettings selector flags and mode at call time.
' LaunchFirmBrow and ExecFirmSearch open modal FrmCommonBrowse and frmCommonSearch dialogs over
' the form, split the string those dialogs return, and pass the pieces to the form's FindIndex.
' FillDNFill hands its display string to FillDNFillDisplay. Option Compare Text makes the =
' comparisons of the selector mode case-insensitive.
Option Compare Text

Imports WindowsApplication1
Namespace Global.A
Friend Class FirmExistenceClScripBrok
    Inherits WindowsApplication1.FirmExistence
    ' in consturtor define objFormObject
    Private objFormObject As WindowsApplication1.frmDisplayClScripBrok
    ''' <summary>
    ''' Keeps the same form both in the typed objFormObject, which supplies Text, FindIndex and
    ''' FillDNFillDisplay here, and in the inherited moFormObj.
    ''' </summary>
    Public Sub New(ByVal curFormObject As WindowsApplication1.frmDisplayClScripBrok)
        objFormObject = curFormObject
        moFormObj = curFormObject
    End Sub
    ''' <summary>
    ''' When the selector is enabled but inactive, the left argument is returned unchanged. In the
    ''' other two cases (enabled and active, or not enabled) GetLowerStringPriv chooses by mode.
    ''' </summary>
    Public Function GetLowerString(ByVal LeftString As Object, ByVal RightString As Object) As Object
        Dim lcLowerString As Object
        If GlobalSettings.pbSelectorEnabled Then
        If GlobalSettings.pbSelectorActive Then
            lcLowerString = GetLowerStringPriv(LeftString, RightString)
        Else
            lcLowerString = LeftString
        End If
        Else
        lcLowerString = GetLowerStringPriv(LeftString, RightString)
        End If
            Return lcLowerString
    End Function
    Public Function GetLowerStringPriv(ByVal LeftString As Object, ByVal RightString As Object) As Object
        Dim lcLowerString As Object = Nothing
        ' An empty mode selects the left value. A mode matching neither encoded value yields
        ' Nothing, which the String-typed callers turn into Nothing, or into empty text when it is
        ' concatenated.
        If GlobalSettings.pcSelectorMode = "" Or GlobalSettings.pcSelectorMode = EncodedStrings.GetString(2134) Then
            lcLowerString = LeftString
        ElseIf GlobalSettings.pcSelectorMode = EncodedStrings.GetString(2193) Then
            lcLowerString = RightString
        End If
            Return lcLowerString
    End Function
    ''' <summary>
    ''' Supplies the ordering text, which is appended to the browse query in LaunchFirmBrow and set
    ''' as OrderBy in ExecFirmSearch.
    ''' </summary>
    Public Function GetLowerStringFunc() As String
        GetLowerStringFunc = GetLowerString(EncodedStrings.GetString(10608), EncodedStrings.GetString(10649))
    End Function
    Public Function FirmEntityFillList(Optional ByVal mpOrderByOption As Integer = 2) As String
        FirmEntityFillList = GetLowerString(FirmEntityListWithJoin(), EncodedStrings.GetString(10692))
    End Function
    Public Function FirmBrowOrderByOption(Optional ByVal lcEntityIDPrefix As String = Nothing, Optional ByVal lcUserIDprefix As String = Nothing, Optional ByVal lcTableNamePrefix As String = Nothing) As String
        Dim lcOderByOption As Object
        ' Without an entity prefix, a fixed string is returned and the other two prefixes are
        ' ignored. Otherwise all three prefixes are spliced into both alternatives, where a
        ' Nothing prefix adds nothing, and GetLowerString picks one.
        If lcEntityIDPrefix Is Nothing Then
            lcOderByOption = EncodedStrings.GetString(12498)
        Else
            lcOderByOption = GetLowerString(EncodedStrings.GetString(12956) & lcTableNamePrefix & EncodedStrings.GetString(13270) & lcEntityIDPrefix & EncodedStrings.GetString(13307) & lcUserIDprefix & EncodedStrings.GetString(4414), EncodedStrings.GetString(13340) & lcTableNamePrefix & EncodedStrings.GetString(14318) & lcEntityIDPrefix & EncodedStrings.GetString(14387) & lcUserIDprefix & EncodedStrings.GetString(14452))
        End If
        FirmBrowOrderByOption = lcOderByOption
    End Function

    Public Sub LaunchFirmBrow()
        ' The ordering text is appended directly to the fill list with nothing inserted between
        ' them.
        Dim lcBrowQuery As String = FirmEntityFillList()
        lcBrowQuery += GetLowerStringFunc()
        Dim objfrmCommonBrowse As New WindowsApplication1.FrmCommonBrowse()
        Dim lpArrCutString() As String
        objfrmCommonBrowse.pcBrowFormCap = EncodedStrings.GetString(4194) & objFormObject.Text
        objfrmCommonBrowse.pcColWidth = EncodedStrings.GetString(14457)
        objfrmCommonBrowse.pcBrowQuery = lcBrowQuery
        objfrmCommonBrowse.pcBrowseInputString = GetLowerString(EncodedStrings.GetString(4238), EncodedStrings.GetString(4259)) & GetLowerString(EncodedStrings.GetString(14498), EncodedStrings.GetString(14517)) & EncodedStrings.GetString(14538) & GetLowerString(EncodedStrings.GetString(14555), EncodedStrings.GetString(14570)) & EncodedStrings.GetString(14538) & GetLowerString(EncodedStrings.GetString(14587), EncodedStrings.GetString(14610))
        objfrmCommonBrowse.mbmultivalue = True
        ' Blocks until the browse dialog closes, with the form as owner. Only pcBrowRetString, not
        ' the dialog result, decides what follows.
        Dim DialogTest As System.Windows.Forms.DialogResult = objfrmCommonBrowse.ShowDialog(CType(objFormObject, Windows.Forms.IWin32Window))
        If objfrmCommonBrowse.pcBrowRetString Is Nothing Then
            Return
        Else
            ' Element 0 becomes FindIndex's second argument. Element 1 is combined with the
            ' focused grid row's value in the same column that FillDNFill names.
            lpArrCutString = Split(objfrmCommonBrowse.pcBrowRetString, EncodedStrings.GetString(4386))
            If lpArrCutString.Count > 0 Then

                objFormObject.FindIndex(EncodedStrings.GetString(14635) & lpArrCutString(1) & EncodedStrings.GetString(14662) & objfrmCommonBrowse.grvwBrowse.GetRowCellValue(objfrmCommonBrowse.grvwBrowse.FocusedRowHandle, objfrmCommonBrowse.grvwBrowse.Columns(EncodedStrings.GetString(14703))) & EncodedStrings.GetString(4414), lpArrCutString(0), True, False)
            End If
        End If
    End Sub
    Public Sub ExecFirmSearch()
        ' The search statement uses the same base text as the browse fill list when the left
        ' alternative is chosen.
        Dim lcScripBrokFillList As Object = GetLowerString(FirmEntityListWithJoin(), EncodedStrings.GetString(14724))
        Dim objfrmCommonSearch As New WindowsApplication1.frmCommonSearch()
        objfrmCommonSearch.pcSearchFormCap = EncodedStrings.GetString(5223) & objFormObject.Text
        With objfrmCommonSearch
            .pcColWidth = EncodedStrings.GetString(14457)
            .Height = 348
            .SearchSQL = CType(lcScripBrokFillList, String)
            .OrderBy = GetLowerStringFunc()
            ' The field list is joined with the same encoded separator that is later used to split
            ' pcSearchRetString.
            .SearchFiledsList = EncodedStrings.GetString(5273) & GetLowerString(EncodedStrings.GetString(16066), EncodedStrings.GetString(16101)) & EncodedStrings.GetString(5304) & EncodedStrings.GetString(16154) & GetLowerString(EncodedStrings.GetString(14498), EncodedStrings.GetString(14517)) & EncodedStrings.GetString(5304) & EncodedStrings.GetString(16183) & GetLowerString(EncodedStrings.GetString(14555), EncodedStrings.GetString(14570)) & EncodedStrings.GetString(5304) & EncodedStrings.GetString(16214) & GetLowerString(EncodedStrings.GetString(14587), EncodedStrings.GetString(14610)) & EncodedStrings.GetString(5403)
            Dim DialogTest As System.Windows.Forms.DialogResult = .ShowDialog(CType(objFormObject, Windows.Forms.IWin32Window))
        End With

        Dim lpArrCutString() As String
        lpArrCutString = Split(objfrmCommonSearch.pcSearchRetString, EncodedStrings.GetString(5304))
        ' Elements 1 and 3 fill the format placeholders, and element 0 is FindIndex's second
        ' argument. With one element or none, nothing is looked up.
        If lpArrCutString.Count > 1 Then
            objFormObject.FindIndex(String.Format(EncodedStrings.GetString(16245), lpArrCutString(1), lpArrCutString(3)), lpArrCutString(0), True, False)
        End If
    End Sub
    Public Sub FillDNFill()
        ' Calls GetLowerStringPriv directly, so the choice follows pcSelectorMode alone and
        ' ignores the enabled and active flags that GetLowerString checks.
        Dim lcScripBrokDisplay As Object = GetLowerStringPriv(ScripBrokDisplayWithJoin(), EncodedStrings.GetString(16320))
        lcScripBrokDisplay = lcScripBrokDisplay & GetLowerStringPriv(EncodedStrings.GetString(16544), EncodedStrings.GetString(16680))
        ' The second column name is the same column read from the browse grid in LaunchFirmBrow,
        ' and chkCboEditFirmNo is the control handed over with the display text.
        objFormObject.FillDNFillDisplay(CStr(lcScripBrokDisplay), {EncodedStrings.GetString(16846), EncodedStrings.GetString(14703)}, objFormObject.chkCboEditFirmNo, Nothing)

    End Sub

    ''' <summary>
    ''' Offered as the left alternative both for the browse fill list and for the search statement.
    ''' </summary>
    Private Function FirmEntityListWithJoin() As String
        FirmEntityListWithJoin = EncodedStrings.GetString(16865)
    End Function

    Private Function ScripBrokDisplayWithJoin() As String
        ScripBrokDisplayWithJoin = EncodedStrings.GetString(18129)
    End Function

End Class
End Namespace
