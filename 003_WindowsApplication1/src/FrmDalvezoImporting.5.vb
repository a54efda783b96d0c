' Checks a chosen XML import file, sends it to a queued database procedure picked by a client
' parameter, and fills labels with the resulting row counts. Validate must pass before
' ProcessImportFile runs. Validate calls GetRespAgentCode to fill grpinsurer, and
' ProcessImportFile later reads that field. XmlFileInfo gives the file name passed to the
' procedures and to Statuscount. Option Compare Text makes every string comparison here
' case-insensitive, so "option_a" matches "OPTION_A" and an element named "requestcode" matches
' "RequestCode".
Option Compare Text

Imports System.IO
Imports Renci.SshNet
Imports System.Xml
Imports System.Xml.XPath
Imports System.Xml.Serialization
Imports DevExpress.XtraPrinting
Imports DevExpress.XtraTreeList.Columns
Imports DevExpress.XtraGrid.Views.Tile
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.Utils
Imports DevExpress.Utils.Text
Imports DevExpress.Utils.Menu
Imports DevExpress.XtraTreeList
Partial Public Class FrmDalvezoImporting
    Inherits DevExpress.XtraEditors.XtraForm
    Implements IMenuDetails

    ''' <summary>
    ''' Shows the inline validation hints beside the field that failed.
    ''' </summary>
    Dim ToolTipController As CCMToolTipCtrl
    ''' <summary>
    ''' Filled by GetRespAgentCode during Validate; an empty value stops validation, and
    ''' ProcessImportFile sends it as PARAM_4 for OPTION_A.
    ''' </summary>
    Dim grpinsurer As String
    ''' <summary>
    ''' Builds the query text that Statuscount runs.
    ''' </summary>
    Private objclientmaster As TORVEDOR.clsClientMaster

    ''' <summary>
    ''' Runs the checks in order and stops at the first failure, showing its message. The file-type
    ''' check comes last because it opens the file, which needs an existing path first.
    ''' </summary>
    Private Function Validate() As Boolean
        If String.IsNullOrEmpty(butedit_ImportFile.Text.Trim) Then
            ToolTipController.ShowToolTip(Me.butedit_ImportFile, StringeResources._SelectValidFilePath1, SystemIcons.Information.ToBitmap, ToolTipLocation.LeftCenter, True)
            Return False
        End If
        If System.IO.File.Exists(butedit_ImportFile.Text.Trim) = False Then
            ToolTipController.ShowToolTip(Me.butedit_ImportFile, StringeResources._FilenotExist, SystemIcons.Information.ToBitmap, ToolTipLocation.LeftCenter, True)
            Return False
        End If
        ' Must run before the check below, because this call is what sets grpinsurer.
        GetRespAgentCode()
        If String.IsNullOrEmpty(grpinsurer) Then
            CommonFun.ShowMessage(StringeResources._respAgentCodeLength, Nothing, MessageBoxButtons.OK, MessageBoxIcon.Information, Me)
            Return False
        End If
        If String.IsNullOrEmpty(txt_RespFile.Text.Trim) Then
            ToolTipController.ShowToolTip(Me.txt_RespFile, StringeResources._SelectValidFilename, SystemIcons.Information.ToBitmap, ToolTipLocation.LeftCenter, True)
            Return False
        End If
        If ValidateSelectedfileType() = False Then
            CommonFun.ShowMessage(StringeResources._SelcFiletypeNotMatch, Nothing, MessageBoxButtons.OK, MessageBoxIcon.Information, Me)
            Return False
        End If
        Return True
    End Function
    ''' <summary>
    ''' Decides the file kind from its content, not its name, then compares that kind with what the
    ''' form expects.
    ''' </summary>
    Private Function ValidateSelectedfileType() As Boolean
        Dim rootCode As XmlFileCode
        Using reader As XmlTextReader = New XmlTextReader(butedit_ImportFile.Text.Trim)
            ' Stops the reader from resolving external DTDs or entities that the file refers to.
            reader.XmlResolver = Nothing
            While reader.Read
                ' The first element named RequestCode marks the file as a cancellation file and
                ' ends the scan.
                If reader.NodeType = XmlNodeType.Element And reader.Name = "RequestCode" Then
                    rootCode = XmlFileCode.cancelPol
                    Exit While
                End If
                ' Set again after every node that does not match, so a file that has nodes but no
                ' RequestCode element ends as PolicyInfo.
                rootCode = XmlFileCode.PolicyInfo
            End While
        End Using
        ' For OPTION_A, radio index 0 accepts only policy-info files and index 1 accepts only
        ' cancellation files. Every other client accepts only policy-info files.
        If ClientParams(16) = "OPTION_A" Then
            If RadioGrpImportInv.SelectedIndex = 0 AndAlso rootCode.Equals(XmlFileCode.PolicyInfo) Then
                Return True
            ElseIf RadioGrpImportInv.SelectedIndex = 1 AndAlso rootCode.Equals(XmlFileCode.cancelPol) Then
                Return True
            End If
        Else
            If rootCode.Equals(XmlFileCode.PolicyInfo) Then
                Return True
            End If
        End If
        Return False
    End Function
    ''' <summary>
    ''' Both dates must be set, or neither. When both are set, From must not be later than To. Each
    ''' hint is shown next to the import-file button.
    ''' </summary>
    Private Function validatedate() As Boolean
        If String.IsNullOrEmpty(dte_Fromdate.Text) And Not String.IsNullOrEmpty(dte_Todate.Text) Then
            ToolTipController.ShowToolTip(Me.butedit_ImportFile, StringeResources._Dtselect, SystemIcons.Information.ToBitmap, ToolTipLocation.LeftCenter, True)
            Return False
        End If
        If Not String.IsNullOrEmpty(dte_Fromdate.Text) And String.IsNullOrEmpty(dte_Todate.Text) Then
            ToolTipController.ShowToolTip(Me.butedit_ImportFile, StringeResources._Dtfradstodtord, SystemIcons.Information.ToBitmap, ToolTipLocation.LeftCenter, True)
            Return False
        End If
        If Not String.IsNullOrEmpty(dte_Fromdate.Text) And Not String.IsNullOrEmpty(dte_Todate.Text) And dte_Fromdate.DateTime > dte_Todate.DateTime Then
            ToolTipController.ShowToolTip(Me.butedit_ImportFile, StringeResources._Validdateord, SystemIcons.Information.ToBitmap, ToolTipLocation.LeftCenter, True)
            Return False
        End If
        Return True
    End Function
    ''' <summary>
    ''' Each client option builds its own parameter list and runs its own procedure. A result that
    ''' starts with "##" means success, and the text after the first "|" becomes strMessage. For
    ''' example, "##|Done" splits into "##" and "Done", so strMessage is "Done". Any other result is
    ''' shown to the user and the method returns False.
    ''' </summary>
    Private Function ProcessImportFile(ByRef strMessage As String) As Boolean
        If ClientParams(16) = "OPTION_A" Then
            Dim arrParam As New ArrayList
            Dim strResult As String
            Dim strArr() As String
            With arrParam
                .Add("PARAM_1")
                .Add("PARAM_2" & XmlFileInfo.Name)
                .Add("PARAM_3")
                .Add("PARAM_4" & grpinsurer)
                .Add("PARAM_5" & txt_RespFile.Text)
            End With
            strResult = ""
            ' Index 0 runs the policy-info procedure and index 1 runs the cancellation procedure,
            ' matching the file kinds allowed by ValidateSelectedfileType.
            If RadioGrpImportInv.SelectedIndex = 0 Then
                strResult = CStr(ExecuteProcByQueue("PROC_1", arrParam, UserName, Password, Constr(0), 1))
            Else
                strResult = CStr(ExecuteProcByQueue("PROC_2", arrParam, UserName, Password, Constr(0), 1))
            End If
            strArr = Nothing
            If strResult.Substring(0, 2) = "##" Then
                strArr = Split(strResult, "|")
                strMessage = strArr(1).Trim
            Else
                strMessage = strResult
                CommonFun.ShowMessage(strMessage, Nothing, MessageBoxButtons.OK, MessageBoxIcon.Information, Me)
                Return False
            End If
            arrParam.Clear()
            Return True
        ElseIf ClientParams(16) = "OPTION_B" Then
            Dim arrParam As New ArrayList
            Dim strResult As String
            Dim strArr() As String
            With arrParam
                .Add("PARAM_1")
                .Add("PARAM_2" & XmlFileInfo.Name)
                .Add("PARAM_6")
                .Add("PARAM_5" & txt_RespFile.Text)
            End With
            strResult = ""
            strResult = CStr(ExecuteProcByQueue("PROC_3", arrParam, UserName, Password, Constr(0), 1))
            strArr = Nothing
            If strResult.Substring(0, 2) = "##" Then
                strArr = Split(strResult, "|")
                strMessage = strArr(1).Trim
            Else
                strMessage = strResult
                CommonFun.ShowMessage(strMessage, Nothing, MessageBoxButtons.OK, MessageBoxIcon.Information, Me)
                Return False
            End If
            arrParam.Clear()
            Return True
        ElseIf ClientParams(16) = "OPTION_C" Then
            Dim arrParam As New ArrayList
            Dim strResult As String
            Dim strArr() As String
            With arrParam
                .Add("PARAM_1")
                .Add("PARAM_2" & XmlFileInfo.Name)
                .Add("PARAM_6")
                .Add("PARAM_5" & txt_RespFile.Text)
                ' Only OPTION_C passes the modified-record checkbox, as FLAG_ON or FLAG_OFF.
                .Add("PARAM_7" & IIf(chkModifiedFlag.Checked, "FLAG_ON", "FLAG_OFF"))
            End With
            strResult = ""
            strResult = CStr(ExecuteProcByQueue("PROC_4", arrParam, UserName, Password, Constr(0), 1))
            strArr = Nothing
            If strResult.Substring(0, 2) = "##" Then
                strArr = Split(strResult, "|")
                strMessage = strArr(1).Trim
            Else
                strMessage = strResult
                CommonFun.ShowMessage(strMessage, Nothing, MessageBoxButtons.OK, MessageBoxIcon.Information, Me)
                Return False
            End If
            arrParam.Clear()
            Return True
        Else
            Dim arrParam As New ArrayList
            Dim strResult As String
            Dim strArr() As String
            With arrParam
                .Add("PARAM_1")
                .Add("PARAM_2" & XmlFileInfo.Name)
                .Add("PARAM_6")
                .Add("PARAM_5" & txt_RespFile.Text)
            End With
            strResult = ""
            ' Clients with no named option run a second procedure after a successful import,
            ' passing only the file name.
            strResult = CStr(ExecuteProcByQueue("PROC_5", arrParam, UserName, Password, Constr(0), 1))
            strArr = Nothing
            If strResult.Substring(0, 2) = "##" Then
                strArr = Split(strResult, "|")
                strMessage = strArr(1).Trim
                Dim arrStatusParam As New ArrayList
                Dim strStatus As String
                With arrStatusParam
                    .Add("PARAM_1")
                    .Add("PARAM_2" & XmlFileInfo.Name)
                End With
                strStatus = ""
                strStatus = CStr(ExecuteProcByQueue("PROC_6", arrStatusParam, UserName, Password, Constr(0), 1))
                ' When the status call succeeds, the message stays the second field of the import
                ' result, not of the status result. A failed status call shows its text and
                ' returns False.
                If strStatus.Substring(0, 2) = "##" Then
                    strArr = Split(strResult, "|")
                    strMessage = strArr(1).Trim
                Else
                    strMessage = strStatus
                    CommonFun.ShowMessage(strMessage, Nothing, MessageBoxButtons.OK, MessageBoxIcon.Information, Me)
                    Return False
                End If
                arrStatusParam.Clear()
            Else
                strMessage = strResult
                CommonFun.ShowMessage(strMessage, Nothing, MessageBoxButtons.OK, MessageBoxIcon.Information, Me)
                Return False
            End If
            Return True
        End If
    End Function
    ''' <summary>
    ''' Gives back the main-form menu item linked to this form through IMenuDetails.
    ''' </summary>
    Public ReadOnly Property Menu As DevExpress.XtraBars.BarButtonItem Implements IMenuDetails.Menu
        Get
            Return FrmMain.mnuImpDalvezoXml
        End Get
    End Property
    ''' <summary>
    '''     Get Status count 
    '''     Get Reject and succss raised count
    ''' </summary>
    Public Sub Statuscount()
        'get rejeffile Count
        Dim SuccessStr As String = objclientmaster.getreligerimport(ClientCode, 5, "", "", "", "", "", "", XmlFileInfo.Name, "", UserName, IsPasswordDbCustomAttribute)
        ' Receives any error text from the queued query.
        Dim SdsError As String
        ' The query text comes from getreligerimport in mode 5 with the imported file name. The
        ' count is read from the first row's NoOfRows column, so the result must have at least one
        ' row.
        Dim dsnewRej As DataTable = GetDatasetByQueueProc(SuccessStr, UserName, Password, Constr(0), SdsError, IsPasswordDbCustomAttribute)
        lblRejectcount.Text = CStr(dsnewRej.Rows(0)("NoOfRows"))
        'get succsfile Count
        SuccessStr = objclientmaster.getreligerimport(ClientCode, 5, "", "", "", "", "", "", XmlFileInfo.Name, "", UserName, IsPasswordDbCustomAttribute)
        dsnewRej = GetDatasetByQueueProc(SuccessStr, UserName, Password, Constr(0), SdsError, IsPasswordDbCustomAttribute)
        lblSuccesscount.Text = CStr(dsnewRej.Rows(0)("NoOfRows"))

    End Sub
End Class
