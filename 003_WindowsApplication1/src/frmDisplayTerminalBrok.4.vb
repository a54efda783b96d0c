' Gives the display terminal brokerage form its Find and Browse lookups and routes each interface
' operation to a private handler. Both lookups build their query through LDOBJECT, show a modal
' dialog, split the returned "|" string and pass its parts to FindIndex to reposition the form.
' Option Compare Text makes string comparisons case-insensitive, which affects the ResType and
' MasterResType checks.
Option Compare Text
Imports CCMBusiness
Imports CCMService.Common
Imports CCMService.Services
Partial Public Class frmDisplayTerminalBrok
    Inherits FrmLdBase
    Implements IZensatroOperation, IOperationRole
    ''' <summary>
    ''' Shared by both lookups to build their query text.
    ''' </summary>
    Dim LDOBJECT As TORVEDOR.clsLdmasterdetails
#Region "Find"
    Private Sub xfrmfindGridPlan()
        Dim lcSqlStr As String = LDOBJECT.getDisplayTerminalBrok(customer, 4, "", "", MasterResType, ResType)
        Dim collist() As String
        ' For Postgres the returned text is decrypted and only the part before the first "@@" is
        ' kept, so "A@@B" yields "A"; other back ends use the text as returned.
        If ResType = "Postgres" Then
            lcSqlStr = CommonCryptoEngine.DecryptSql(lcSqlStr, gesFileName)
            collist = Split(lcSqlStr, "@@")
            lcSqlStr = collist(0)
        End If
        Dim clhelp As New frmCommonSearch
        With clhelp
            .pcSearchFormCap = "Display Terminal Brokerage"
            .pcColWidth = "30,70"
            .Height = 348
            .SearchSQL = lcSqlStr
            ' The column list follows MasterResType, not ResType, so it can differ from the back
            ' end that ran the query.
            If MasterResType = "MsSQL" Then
                .SearchFiledsList = "Display_TermBrok_num,Display_TermBrok_Desc"
            Else
                .SearchFiledsList = "id,str_val"
            End If
        End With
        clhelp.ShowDialog(Me)
        ' A cancelled or empty return splits into one element, so the Count check skips
        ' repositioning.
        Dim collist1() As String = Split(clhelp.pcSearchRetString, "|")
        If collist1.Count > 1 Then
            ' The second part becomes a quoted id filter and the first part is passed alongside
            ' it.
            FindIndex(String.Format("id='{0}'", collist1(1)), collist1(0), True, False)
        End If
    End Sub
#End Region

#Region "Browse"
    Private Sub xfrmBrowsedisplayTerminalBrok()
        Dim clcaustr As String = LDOBJECT.getDisplayTerminalBrok(customer, 1, "", "", MasterResType, ResType)
        Dim cHelpApp As New FrmCommonBrowse
        With cHelpApp
            .pcBrowFormCap = "Display Terminal"
            .pcColWidth = ""
            .pcBrowQuery = clcaustr
            .pcBrowseInputString = "Search By Description"
            .mbmultivalue = True
        End With
        cHelpApp.ShowDialog(Me)
        ' Browse checks for Nothing before splitting, then applies the same two-part rule.
        If cHelpApp.pcBrowRetString Is Nothing Then Exit Sub
        Dim csplitdata() As String = Split(cHelpApp.pcBrowRetString, "|")
        If csplitdata.Count > 1 Then
            ' Unlike Find, this filter uses Display_TermBrok_num with an unquoted value.
            Dim clcsearchRePosition As String = "Display_TermBrok_num=" & csplitdata(1) & ""
            FindIndex(clcsearchRePosition, csplitdata(0), True, False)
        End If
        Return
    End Sub
#End Region

#Region "Delete"
#End Region

#Region "Save"
#End Region

    ''' <summary>
    ''' Each interface member forwards to a private handler, while frmExcel, frmExit and frmRefresh
    ''' do nothing.
    ''' </summary>
    Public Sub frmAdd() Implements IZensatroOperation.frmAdd
        xfrmaddDisplayTerminalBrokitem()
    End Sub

    Public Sub frmBrowse() Implements IZensatroOperation.frmBrowse
        xfrmBrowsedisplayTerminalBrok()
    End Sub

    Public Sub frmDelete() Implements IZensatroOperation.frmDelete
        xfrmDeletedisplayTerminalBrok()
    End Sub

    Public Sub frmEdit() Implements IZensatroOperation.frmEdit
        xfrmEditdsipTeminalbrokItem()
    End Sub

    Public Sub frmExcel() Implements IZensatroOperation.frmExcel

    End Sub

    Public Sub frmExit() Implements IZensatroOperation.frmExit

    End Sub

    Public Sub frmFind() Implements IZensatroOperation.frmFind
        xfrmfindGridPlan()
    End Sub

    Public Sub frmRefresh() Implements IZensatroOperation.frmRefresh

    End Sub

    Public Sub frmSave() Implements IZensatroOperation.frmSave
        xfrmSaveDisplayTerminalBrok()
    End Sub

    Public Function GetOperationRole() As CCMRole Implements IOperationRole.GetOperationRole
        Return New CCMRole("LD", "DisplayTerminal Brokerage", "Display Terminal Brokerage", Me)

    End Function

End Class
