' Collects the SMS provider settings from a FrmCDSLSmsProvider form, saves them through a stored
' procedure, and builds the query text that form uses to display, list and browse providers. The
' form is passed in once at construction, and every method reads its controls or its
' GetProperValue lookups from there. CallProcedure_Helper turns the flash-message check box into a
' yes/no value before sending, then returns the procedure's message or shows it on failure. Under
' Option Compare Text, every string comparison made with = ignores case.
Option Compare Text

Public Class FrmCDSLSmsProvider_Helper

#Region "Declaration"
    ''' <summary>
    ''' Owning form supplied by the constructor; every method dereferences it, so the helper must
    ''' not be used before construction.
    ''' </summary>
    Private mFrmCDSLSmsProvider As FrmCDSLSmsProvider = Nothing
    ''' <summary>
    ''' Untyped, so it holds whatever the setter last stored: ConstYes/ConstNo after a Boolean
    ''' assignment, or a Boolean after a ConstYes/ConstNo assignment.
    ''' </summary>
    Private mIsFlashMessage
#End Region

#Region "Constructor"
    Public Sub New(ByVal pFrmCDSLSmsProvider As FrmCDSLSmsProvider)
        mFrmCDSLSmsProvider = pFrmCDSLSmsProvider
    End Sub
#End Region

#Region "Properties"
    Public Property IsFlashMessage()
        Get
            Return mIsFlashMessage
        End Get
        Set(ByVal Value)
            ' A Boolean True or False becomes ConstYes or ConstNo, and ConstYes or ConstNo becomes
            ' a Boolean; any other value leaves the stored value unchanged.
            If Value.Equals(True) Then
                mIsFlashMessage = ConstYes
            ElseIf Value.Equals(False) Then
                mIsFlashMessage = ConstNo
            ElseIf Value.Equals(ConstYes) Then
                mIsFlashMessage = True
            ElseIf Value.Equals(ConstNo) Then
                mIsFlashMessage = False
            End If
        End Set
    End Property

#End Region

#Region "Call Procedure"
    ''' <summary>
    ''' Returns True with the procedure's message in lcReturnMsg on success; on failure it shows the
    ''' raw result to the user and returns False.
    ''' </summary>
    Public Function CallProcedure_Helper(ByRef lcReturnMsg As String) As Boolean
        'Call the Procedure for Insert and Update
        Dim lcResult As Object = Nothing
        Dim larlstParameters As New ArrayList
        With larlstParameters
            .Add(ConstActionInsert)
            .Add(ClientLevel)
            .Add(ConstFieldProvider & mFrmCDSLSmsProvider.ntxtProvider.Text)
            .Add(ConstFieldLink & mFrmCDSLSmsProvider.ctxtLink.Text)
            .Add(ConstFieldUserIdCaption & mFrmCDSLSmsProvider.ctxtUserIdCaption.Text)
            .Add(ConstFieldUserId & mFrmCDSLSmsProvider.ctxtUserId.Text)
            .Add(ConstFieldPwdCaption & mFrmCDSLSmsProvider.ctxtPwdCaption.Text)
            .Add(ConstFieldPwd & mFrmCDSLSmsProvider.ctxtPwd.Text)
            .Add(ConstFieldPhoneNoCaption & mFrmCDSLSmsProvider.ctxtPhoneNoCaption.Text)
            .Add(ConstFieldMessageCaption & mFrmCDSLSmsProvider.ctxtMessageCaption.Text)
            .Add(ConstFlashCaption & mFrmCDSLSmsProvider.ctxtFlashCaption.Text)
            ' This assignment must come before the next line, because it is the setter that
            ' converts the check box's Boolean into ConstYes or ConstNo for the parameter text.
            IsFlashMessage = mFrmCDSLSmsProvider.chkFlashMessage.Checked
            .Add(ConstFlashMessage & IsFlashMessage)
            .Add(ConstFieldSender & mFrmCDSLSmsProvider.ctxtSender.Text.Trim())
            .Add(ConstFiledCucat & mFrmCDSLSmsProvider.mCucat)
        End With
        ' The procedure name comes from GetSMSProviderProcedure and runs on the shared global
        ' connection, transaction and first schema.
        lcResult = CallProcedure(GetSMSProviderProcedure(), larlstParameters, gConnection, gTransaction, gSchemas(0), 1)

        Dim arrStrValues() As String
        arrStrValues = Split(lcResult, ConstStrPad)
        ' A success result must be at least two characters long and contain ConstStrPad, since the
        ' message is the trimmed second segment of the split.
        If lcResult.Substring(0, 2) = ConstSuccess Then
            arrStrValues = Split(lcResult, ConstStrPad)
            lcReturnMsg = arrStrValues(1).Trim
        Else

            lcReturnMsg = lcResult
            Dim Dresult As DialogResult
            Dresult = ShowMessage(lcReturnMsg, Nothing, MessageBoxButtons.OK, MessageBoxIcon.Information, mFrmCDSLSmsProvider)
            Return False
        End If
        lcReturnMsg = arrStrValues(1).Trim
        Return True
    End Function
#End Region

#Region "Utility Definition"
    ''' <summary>
    ''' Passing 3 appends the branch condition to sProviderDisp; any other value, including the
    ''' default 2, uses sDisplayProvider.
    ''' </summary>
    Public Function GetDisplayQuery_Helper(Optional ByVal lnQuerySeq As Integer = 2) As String
        Dim lcNewWhereBranchCondition As String = String.Empty
        ' When the trimmed lookup equals ConstGlusrCucatCodePIT, ConstForBranch is appended;
        ' otherwise ConstWhereBranchCode is appended followed by the branch code from a second
        ' lookup.
        If mFrmCDSLSmsProvider.GetProperValue("", ConstGlusrCucatCodePIT, ConstGlusrCucatCode).ToString().Trim() = ConstGlusrCucatCodePIT Then
            lcNewWhereBranchCondition = ConstForBranch
        Else
            lcNewWhereBranchCondition = ConstWhereBranchCode & mFrmCDSLSmsProvider.GetProperValue("", ConstGlusrBrnchCodeDefault, ConstGlusrBrnchCode)
        End If

        If lnQuerySeq = 3 Then
            Return sProviderDisp & lcNewWhereBranchCondition
        Else
            Return sDisplayProvider & lcNewWhereBranchCondition
        End If

    End Function
    ''' <summary>
    ''' Uses the same branch-condition choice as GetDisplayQuery_Helper, appended to sListProvider.
    ''' </summary>
    Public Function FillDNFillDisplay_Helper() As String
        Dim lcNewWhereBranchCondition As String = String.Empty
        If mFrmCDSLSmsProvider.GetProperValue("", ConstGlusrCucatCodePIT, ConstGlusrCucatCode).ToString().Trim() = ConstGlusrCucatCodePIT Then
            lcNewWhereBranchCondition = ConstForBranch
        Else
            lcNewWhereBranchCondition = ConstWhereBranchCode & mFrmCDSLSmsProvider.GetProperValue("", ConstGlusrBrnchCodeDefault, ConstGlusrBrnchCode)
        End If
        Return sListProvider & lcNewWhereBranchCondition
    End Function
    ''' <summary>
    ''' Uses the same branch-condition choice, appended to sBrowseProvider for the browse list.
    ''' </summary>
    Public Function OnBrowse_Helper() As String
        Dim lcNewWhereBranchCondition As String = String.Empty
        If mFrmCDSLSmsProvider.GetProperValue("", ConstGlusrCucatCodePIT, ConstGlusrCucatCode).ToString().Trim() = ConstGlusrCucatCodePIT Then
            lcNewWhereBranchCondition = ConstForBranch
        Else
            lcNewWhereBranchCondition = ConstWhereBranchCode & mFrmCDSLSmsProvider.GetProperValue("", ConstGlusrBrnchCodeDefault, ConstGlusrBrnchCode)
        End If
        Return sBrowseProvider & lcNewWhereBranchCondition
    End Function

    ''' <summary>
    ''' Resolves the procedure name through the form's GetProperValue, using
    ''' ConstCallSMSProcedureDefault and the form's sProcSMSProvider.
    ''' </summary>
    Private Function GetSMSProviderProcedure() As String
        Return mFrmCDSLSmsProvider.GetProperValue("", ConstCallSMSProcedureDefault, FrmCDSLSmsProvider.sProcSMSProvider)
    End Function
#End Region

End Class
