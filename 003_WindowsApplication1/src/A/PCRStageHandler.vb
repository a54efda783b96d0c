' Loads the stage-movement rows of the current PCR request, then shows on the owning form the
' current stage, the stage groups reached so far and the punch and dispatch entries. It also
' decides whether a move from one stage to another may go ahead. DisplayStages is the entry point:
' it fills m_dtStages with one of two queries, then calls DisplayCurrentStatus,
' HightlightSelectStage and DisplayRequests in turn, and all of them read that table before it is
' disposed. ValidateStageControl works apart from the table, deciding a move from the two stage
' names, sometimes asking the user or calling CheckConsignment. Option Compare Text makes every
' string comparison here case-insensitive, including Select Case on stage names.
Option Compare Text
Imports WindowsApplication1
#Region "Imports"
Imports System.Security.Cryptography
Imports System.Data.OleDb
Imports Oracle.ManagedDataAccess.Client
Imports CCMService
Imports CCMService.Common
#End Region


Namespace Global.A

    ''' <summary>
    ''' Drives the request-stage panel of a FrmDalvezoPCR: it loads the stage movement rows, shows
    ''' the current stage, reveals the stages reached, lists punch and dispatch entries, and decides
    ''' whether a stage change is allowed.
    ''' </summary>
    Friend Class PCRStageHandler

#Region ""

#Region "Private Variables/Properties"

        ''' <summary>
        ''' Owning form whose nav groups, labels and stage indicator the display methods write to;
        ''' only the form constructor sets it, so an instance built with the parameterless
        ''' constructor leaves it Nothing.
        ''' </summary>
        Private wstbPCR As FrmDalvezoPCR = Nothing
        ''' <summary>
        ''' Stage rows loaded by DisplayStages and shared by the three private display methods; it
        ''' is disposed when DisplayStages finishes, so each display loads it afresh.
        ''' </summary>
        Private m_dtStages As DataTable = Nothing

#End Region 'Private Variables/Properties

#Region "Constructors & Destructors"

        Public Sub New(ByVal ofrm As FrmDalvezoPCR)
            wstbPCR = ofrm

            Call InitializeComponent()

        End Sub 'New

        ''' <summary>
        ''' Constructor (default)
        ''' </summary>
        Public Sub New()
        End Sub 'New

#End Region 'Constructors & Destructors


        Private Sub InitializeComponent()
        End Sub

#End Region 'Methods

#Region "Non Public Methods"

        ''' <summary>
        ''' Opens the stage panel up to the stage after the highest one recorded for pstrType and
        ''' expands the group of the highest stage reached.
        ''' </summary>
        Private Sub HightlightSelectStage(ByVal pstrType As String)
            ' The highest stage number among rows named pstrType, plus one, marks how far the
            ' panel opens: for matching rows numbered 2 and 4 it is 5.
            Dim iCurrentStageNo As Integer = (From item As DataRow In m_dtStages.Rows
                                              Where item(cstrColumn_StagesName) = pstrType
                                              Select item(cstrColumn_StagesNo)).Max() + 1
            ' Groups carry their stage number in Tag; with iCurrentStageNo 5, groups tagged up to
            ' 5 are shown and only the group tagged 4 is expanded.
            For Each item As DevExpress.XtraNavBar.NavBarGroup In wstbPCR.navCtrl_ReqStages.Groups
                item.Visible = (Convert.ToInt16(item.Tag) <= iCurrentStageNo)
                item.Expanded = (Convert.ToInt16(item.Tag) = iCurrentStageNo - 1)
            Next
            ' The receive-at-HO group is shown and enabled in addition when the stage passed in is
            ' CALLEDBYSTAGE_ID, whatever its tag decided above.
            If (pstrType = CALLEDBYSTAGE_ID) Then
                wstbPCR.navgrp_ReqStage_RecvHo.Visible = True
                Call wstbPCR.EnableSection(wstbPCR.navgrp_ReqStage_RecvHo, True)
            End If

        End Sub

        ''' <summary>
        ''' Fills the punch-request and dispatch-document labels from m_dtStages, one line per
        ''' matching row.
        ''' </summary>
        Private Sub DisplayRequests()
            ' With no table or no rows the labels are left as they were.
            If (Not (m_dtStages Is Nothing)) Then
                If (m_dtStages.Rows.Count > 0) Then
                    Dim lstCurPunch As String = String.Empty
                    ' Punch requests are only the punch rows whose stage number is -1; the
                    ' dispatch list below takes every dispatch row whatever its number.
                    Dim dr As IEnumerable(Of DataRow) = (From item As DataRow In m_dtStages.Rows
                                                         Where item(cstrColumn_StagesName) = PUNCH_REQUEST_ID _
                                                         And item(cstrColumn_StagesNo) = -1
                                                         Select item)
                    ' dr is a deferred query, so Count and each dr(Item) walk the rows of
                    ' m_dtStages again.
                    For Item As Integer = 0 To dr.Count - 1
                        If (Item > 0) Then
                            ' Both placeholders are empty, so the separator is just a line break
                            ' between entries.
                            lstCurPunch += (String.Format("{0}" & vbNewLine & "{1}", "", ""))
                        End If
                        ' Each entry is the ID, a space and a hyphen, then the date stamp, e.g. 12
                        ' -<date stamp>.
                        lstCurPunch += (String.Format("{0} -{1}{2}", dr(Item).Item(cstrColumn_StagesID), "", dr(Item).Item(cstrColumn_StagesDateStamp)))

                    Next
                    ' An empty list shows ---, the same placeholder ClearForm sets.
                    wstbPCR.lblPunchReq.Text = IIf(String.IsNullOrEmpty(lstCurPunch), "---", lstCurPunch)
                    Dim lstCurDispatch As String = String.Empty
                    dr = (From dr1 As DataRow In m_dtStages.Rows
                          Where dr1.Item(cstrColumn_StagesName) = DISPATCH_DOC_ID
                          Select dr1)
                    For Item As Integer = 0 To dr.Count - 1
                        If (Item > 0) Then
                            lstCurDispatch += (String.Format("{0}" & vbNewLine & "{1}", "", ""))
                        End If
                        lstCurDispatch += (String.Format("{0} -{1}{2}", dr(Item).Item(cstrColumn_StagesID), "", dr(Item).Item(cstrColumn_StagesDateStamp)))

                    Next
                    wstbPCR.lblDispatchDoc.Text = IIf(String.IsNullOrEmpty(lstCurDispatch), "---", lstCurDispatch)

                End If
            End If
        End Sub

        ''' <summary>
        ''' The row with the latest date stamp gives the current stage; First would throw on an
        ''' empty table, which DisplayStages rules out before calling.
        ''' </summary>
        Private Sub DisplayCurrentStatus()
            Dim lstCurStatus = From item As DataRow In m_dtStages.Rows
                               Order By item.Item(cstrColumn_StagesDateStamp) Descending
                               Select item
            Dim dr1 As DataRow = lstCurStatus.First
            Dim objCurrStage As Object = dr1.Item(cstrColumn_StagesName)
            ' The stage name goes both to FrmDalvezoPCR.CurrentStatus and to the stage indicator
            ' control.
            FrmDalvezoPCR.CurrentStatus = CStr(objCurrStage)
            wstbPCR.UcStageIndicator1.CurrentStage(CStr(objCurrStage))

        End Sub

#End Region 'Non Public Methods

#Region "Public Methods"

        ''' <summary>
        ''' to display request stage
        ''' </summary>
        Public Sub DisplayStages(ByVal pstrType As String)
            ' The Check type uses GetStageQuery, which keeps one latest row per stage name and
            ' dispatch reference, so several dispatch rows can show; every other type keeps one
            ' latest row per stage name.
            If (pstrType = AllTransactionType.Check) Then
                m_dtStages = GlobalFunctions.GetDataTable(GetStageQuery(-1), GlobalFunctions.DataProvider)
            Else
                m_dtStages = GlobalFunctions.GetDataTable(GetRequestStageQuery(-1), GlobalFunctions.DataProvider)
            End If

            ' No table or no rows: nothing is shown and the panel keeps its previous state.
            If (m_dtStages Is Nothing) Then
                Return
            End If

            If (m_dtStages.Rows.Count = 0) Then
                Return
            End If
            ' The three display steps share one Try, so an exception in one is logged and the
            ' later ones are skipped.
            Try
                DisplayCurrentStatus()

                HightlightSelectStage(pstrType)

                DisplayRequests()
            Catch ex As Exception
                GlobalFunctions.LogException(ex, Nothing)
            Finally
                ' Runs on every path past the empty checks, so the loaded rows are not kept for
                ' later calls.
                m_dtStages.Dispose()
            End Try
        End Sub

#End Region 'Public Methods


#Region "Storage"


#Region "Common Access Functions"


        ''' <summary>
        ''' The outer filter is on PCR, firm and client; the inner MAX runs over this request's rows
        ''' (PCR, request number, client) grouped by stage name, so only the latest record of each
        ''' stage for the request survives.
        ''' </summary>
        Private Function GetRequestStageQuery(Optional ByVal iStageNo As Int32 = -1) As String
            Dim strSQL As String = ""
            strSQL = "SELECT * FROM T00705_STAGES_MOVEMENT" _
                    & " WHERE F00705_PCR_NO = " & FrmDalvezoPCR.CurrentTransNumber _
                    & " AND F00705_FIRM_NO = " & FrmDalvezoPCR.CurrentFirmNumber _
                    & " AND F00705_CLIENT_NO = " & FrmDalvezoPCR.CurrentCommonClientNumber _
                    & " AND F00705_REC_ID IN (SELECT MAX(F00705_REC_ID) FROM T00705_STAGES_MOVEMENT  " _
                    & " WHERE F00705_PCR_NO = " & FrmDalvezoPCR.CurrentTransNumber _
                    & " AND F00705_REQ_NO = " & FrmDalvezoPCR.CurrentPCRRequestNo _
                    & " AND F00705_CLIENT_NO = " & FrmDalvezoPCR.CurrentCommonClientNumber _
                    & " GROUP BY F00705_STAGE_NAME) "

            ' Under the CSM_NEW provider a random value is stored in the shared
            ' GlobalFunctions.rndTransNr and appended as a REC_ID condition, and the text is
            ' logged and passed through CommonCryptoEngine.EncryptSql before being returned.
            If (GlobalFunctions.DataProvider = CSM_NEW) Then

                GlobalFunctions.rndTransNr = CStr(Rnd())
                strSQL = strSQL & " AND F00705_REC_ID = " & GlobalFunctions.rndTransNr

                Logger.WriteLog(LogCategory.Rec, " get stage A : " & strSQL)
                strSQL = CommonCryptoEngine.EncryptSql(strSQL, "SQL_ENCRYPTION_KEY")
                Logger.WriteLog(LogCategory.Rec, " get stage A decrypt : " & strSQL)
            End If
            Return strSQL
        End Function

        Private Function GetStageQuery(Optional ByVal iStageNo As Int32 = -1) As String
            ' The inner MAX is grouped over this request's rows, so a row is kept only when it has the
            ' highest REC_ID for its stage name and dispatch reference within this request.
            Dim strSQL As String = "SELECT * FROM T00705_STAGES_MOVEMENT " _
                    & " WHERE F00705_PCR_NO = " & FrmDalvezoPCR.CurrentTransNumber _
                    & " AND F00705_REQ_NO = " & FrmDalvezoPCR.CurrentPCRRequestNo _
                    & " AND F00705_CLIENT_NO = " & FrmDalvezoPCR.CurrentCommonClientNumber _
                    & " AND F00705_REC_ID IN (SELECT MAX(F00705_REC_ID) FROM T00705_STAGES_MOVEMENT A00705 " _
                    & " WHERE A00705.F00705_PCR_NO = T00705_STAGES_MOVEMENT.F00705_PCR_NO" _
                    & " AND A00705.F00705_REQ_NO = T00705_STAGES_MOVEMENT.F00705_REQ_NO" _
                    & " AND A00705.F00705_CLIENT_NO = T00705_STAGES_MOVEMENT.F00705_CLIENT_NO" _
                    & " GROUP BY F00705_STAGE_NAME,F00705_DSPT_REF_NO) "

            ' Same CSM_NEW handling as in GetRequestStageQuery.
            If (GlobalFunctions.DataProvider = CSM_NEW) Then

                GlobalFunctions.rndTransNr = CStr(Rnd())
                strSQL = strSQL & " AND F00705_REC_ID = " & GlobalFunctions.rndTransNr

                Logger.WriteLog(LogCategory.Rec, " get stage A : " & strSQL)
                strSQL = CommonCryptoEngine.EncryptSql(strSQL, "SQL_ENCRYPTION_KEY")
                Logger.WriteLog(LogCategory.Rec, " get stage A decrypt : " & strSQL)
            End If
            Return strSQL
        End Function

#End Region 'Common Access Functions


#End Region 'Storage


#Region "Control Access Functions"

        ''' <summary>
        ''' Returns the panel to its blank state: every stage group visible and both entry labels
        ''' set to ---, without touching m_dtStages.
        ''' </summary>
        Friend Sub ClearForm()
            For Each item As DevExpress.XtraNavBar.NavBarGroup In wstbPCR.navCtrl_ReqStages.Groups
                item.Visible = True
            Next
            wstbPCR.lblPunchReq.Text = "---"
            wstbPCR.lblDispatchDoc.Text = "---"

        End Sub

        ''' <summary>
        ''' Returns (allowed, message): Item1 True with an empty message lets the move go ahead,
        ''' otherwise Item2 says why not. Apart from the Yes/No prompts and CheckConsignment, the
        ''' decision rests on the two stage names alone.
        ''' </summary>
        Friend Function ValidateStageControl(ByVal strRequestedStage As String, ByVal strCurrentStage As String, Optional ByVal pstrConsignNo As String = "") As Tuple(Of Boolean, String)
            ' Null Field comes only when a form is set but its StageHandler is Nothing; with no
            ' form at all the check is passed over.
            If Not wstbPCR Is Nothing Then
                If wstbPCR.StageHandler Is Nothing Then
                    Return New Tuple(Of Boolean, String)(False, "Null Field")
                End If
            End If
            ' Any current stage not listed, and any listed branch that does not return, falls
            ' through to the final allow; e.g. current DO_CREATION_ID with requested
            ' DISPATCH_DOC_ID is allowed.
            Select Case strCurrentStage
                Case PUNCH_REQUEST_ID
                    If strRequestedStage = DO_CREATION_ID Then
                        Return New Tuple(Of Boolean, String)(True, String.Empty)
                    ElseIf strRequestedStage = CALLEDBYSTAGE_ID Then
                        ' Going from a punch request straight to CALLEDBYSTAGE_ID needs the user's
                        ' Yes; No is reported as a skipped step.
                        Dim dr As Object = GlobalFunctions.ShowMessageBox(" Do you want to Edit ?", MdiMain.Instance.TitleBar.Text, MessageBoxButtons.YesNo, MessageBoxIcon.Question, Nothing)
                        If (dr = DialogResult.Yes) Then
                            Return New Tuple(Of Boolean, String)(True, String.Empty)
                        Else
                            Return New Tuple(Of Boolean, String)(False, "Steps cannot be skipped")
                        End If

                    Else
                        Return New Tuple(Of Boolean, String)(False, "Move Backwards Not Allowed")
                    End If
                Case DO_CREATION_ID
                    If strRequestedStage = DO_CREATION_ID Then
                        Return New Tuple(Of Boolean, String)(False, "Step already done")
                    ElseIf strRequestedStage = CALLEDBYSTAGE_ID Then
                        Return New Tuple(Of Boolean, String)(False, "Step already done")
                    End If
                Case CALLEDBYSTAGE_ID
                    If strRequestedStage = DO_CREATION_ID Or strRequestedStage = CALLEDBYSTAGE_ID Then
                        Return New Tuple(Of Boolean, String)(False, "Step already done")
                    ElseIf strRequestedStage = AllTransactionType.Check Then
                        Return New Tuple(Of Boolean, String)(False, "Steps cannot be skipped")
                    ElseIf strRequestedStage = DISPATCH_DOC_ID Then
                        Return New Tuple(Of Boolean, String)(True, String.Empty)
                    End If
                Case DISPATCH_DOC_ID
                    ' From a dispatch document only a move to Check is considered, and even that
                    ' needs the user to confirm moving back.
                    If strRequestedStage <> AllTransactionType.Check Then
                        Return New Tuple(Of Boolean, String)(False, "Steps cannot be skipped")
                    End If
                    Dim dr As Object = GlobalFunctions.ShowMessageBox("Want to move back the document ?", MdiMain.Instance.TitleBar.Text, MessageBoxButtons.YesNo, MessageBoxIcon.Question, Nothing)
                    If (dr = DialogResult.Yes) Then
                        Return New Tuple(Of Boolean, String)(True, String.Empty)
                    Else
                        Return New Tuple(Of Boolean, String)(False, "Move Backwards Not Allowed")
                    End If
                Case AllTransactionType.Check
                    ' From Check, COURIER_TO_LDC and DELIVERY_CONFIRM_ID both ask the same
                    ' confirmation; any other target is refused as a skip.
                    If strRequestedStage = COURIER_TO_LDC Then
                        Dim dr As Object = GlobalFunctions.ShowMessageBox("Consignment Not Allotted. Want to change status ?", MdiMain.Instance.TitleBar.Text, MessageBoxButtons.YesNo, MessageBoxIcon.Question, Nothing)
                        If (dr = DialogResult.Yes) Then
                            Return New Tuple(Of Boolean, String)(True, String.Empty)
                        Else
                            Return New Tuple(Of Boolean, String)(False, "Move Backwards Not Allowed")
                        End If
                    ElseIf strRequestedStage = DELIVERY_CONFIRM_ID Then
                        Dim dr As Object = GlobalFunctions.ShowMessageBox("Consignment Not Allotted. Want to change status ?", MdiMain.Instance.TitleBar.Text, MessageBoxButtons.YesNo, MessageBoxIcon.Question, Nothing)
                        If (dr = DialogResult.Yes) Then
                            Return New Tuple(Of Boolean, String)(True, String.Empty)
                        Else
                            Return New Tuple(Of Boolean, String)(False, "Move Backwards Not Allowed")
                        End If
                    Else
                        Return New Tuple(Of Boolean, String)(False, "Steps cannot be skipped")
                    End If
                Case DELIVERY_CONFIRM_ID
                    ' From delivery confirmation, a move to the dispatch document is allowed,
                    ' courier to LDC is refused, and other targets fall through to the final
                    ' allow.
                    If strRequestedStage = DISPATCH_DOC_ID Then
                        Return New Tuple(Of Boolean, String)(True, String.Empty)
                    ElseIf strRequestedStage = COURIER_TO_LDC Then
                        Return New Tuple(Of Boolean, String)(False, "Courier to LDC Not Allowed")
                    End If
                Case COURIER_TO_LDC
                    ' Worked case: current COURIER_TO_LDC, requested ENROUTERECV_HO. A Yes to
                    ' moving back then calls CheckConsignment; if it returns True a second Yes is
                    ' needed, otherwise the move is allowed at once. A No at either prompt refuses
                    ' it.
                    If strRequestedStage = ENROUTERECV_HO Then
                        Dim dr As Object = GlobalFunctions.ShowMessageBox("Want to move back the document ?", MdiMain.Instance.TitleBar.Text, MessageBoxButtons.YesNo, MessageBoxIcon.Question, Nothing)
                        If (dr = DialogResult.Yes) Then

                            If (CheckConsignment()) Then
                                Dim dr1 As Object = GlobalFunctions.ShowMessageBox("Los Is already generated. Want to change?", MdiMain.Instance.TitleBar.Text, MessageBoxButtons.YesNo, MessageBoxIcon.Question, Nothing)
                                If (dr1 = DialogResult.Yes) Then
                                    Return New Tuple(Of Boolean, String)(True, String.Empty)
                                Else
                                    Return New Tuple(Of Boolean, String)(False, "Move Backwards Not Allowed")
                                End If
                            Else
                                Return New Tuple(Of Boolean, String)(True, String.Empty)
                            End If
                        Else
                            Return New Tuple(Of Boolean, String)(False, "Move Backwards Not Allowed")
                        End If
                    ElseIf strRequestedStage = LOS_PENDING Then
                        Return New Tuple(Of Boolean, String)(True, String.Empty)
                    Else
                        Return New Tuple(Of Boolean, String)(False, "Move Backwards Not Allowed")
                    End If
                Case CONSIGNMENT_ID
                    If strRequestedStage = ENROUTERECV_HO Then
                        ' Unlike the courier branch, the prompt here is asked only when
                        ' CheckConsignment returns True; False allows the move without asking.
                        If (CheckConsignment()) Then
                            Dim dr As Object = GlobalFunctions.ShowMessageBox("Consignment Not Allotted. Want to change status ?", MdiMain.Instance.TitleBar.Text, MessageBoxButtons.YesNo, MessageBoxIcon.Question, Nothing)
                            If (dr = DialogResult.Yes) Then
                                Return New Tuple(Of Boolean, String)(True, String.Empty)
                            Else
                                Return New Tuple(Of Boolean, String)(False, "Move Backwards Not Allowed")
                            End If
                        Else
                            Return New Tuple(Of Boolean, String)(True, String.Empty)
                        End If
                    ElseIf strRequestedStage = CONSIGNMENT_ID Then
                        Return New Tuple(Of Boolean, String)(False, "Step already done")
                    ElseIf strRequestedStage = DO_CREATION_ID Or strRequestedStage = CALLEDBYSTAGE_ID Then
                        Return New Tuple(Of Boolean, String)(False, "Step already done")
                    ElseIf strRequestedStage = AllTransactionType.Check Then
                        Return New Tuple(Of Boolean, String)(False, "Steps cannot be skipped")
                    ElseIf strRequestedStage = COURIER_TO_LDC Then
                        Return New Tuple(Of Boolean, String)(False, "Move Backwards Not Allowed")
                    End If
                Case LOS_PENDING
                    If strRequestedStage = LOS_PENDING Then
                        Return New Tuple(Of Boolean, String)(False, "Step already done")
                    ElseIf strRequestedStage = ENROUTERECV_HO Then
                        Return New Tuple(Of Boolean, String)(False, "Move Backwards Not Allowed")
                    End If
                ' A document received at HO, or a consignment already dispatched or delivered,
                ' refuses every requested stage; the consignment cases append pstrConsignNo, empty
                ' by default, to the message.
                Case ENROUTERECV_HO
                    Return New Tuple(Of Boolean, String)(False, "Step already done")
                Case CONSIGN_DISPATCHED_ID
                    Return New Tuple(Of Boolean, String)(False, "Consignment already processed : " & pstrConsignNo)
                Case CONSIGN_DELIVERED_ID
                    Return New Tuple(Of Boolean, String)(False, "Consignment already processed : " & pstrConsignNo)
            End Select
            Return New Tuple(Of Boolean, String)(True, String.Empty)

        End Function

        ''' <summary>
        ''' Returns True only when this PCR has consignment rows, the IBTDiet of a new
        ''' UCEContDietSegRequest equals CNT_FOUND_NO, and the summed consignment numbers for the
        ''' client, firm and year part are under 999 or no row comes back; every other path gives
        ''' False.
        ''' </summary>
        Private Function CheckConsignment() As Boolean
            Try
                Dim strSQL As String = ""
                strSQL = "SELECT * FROM T00712_CONSIGNMENT_MASTER " _
                         & " WHERE F00712_PCR_NO = " & FrmDalvezoPCR.CurrentTransNumber _
                         & " AND F00712_FIRM_NO = " & FrmDalvezoPCR.CurrentFirmNumber _
                         & " AND F00712_CLIENT_NO = " & FrmDalvezoPCR.CurrentCommonClientNumber _
                         & " "

                If (GlobalFunctions.DataProvider = CSM_NEW) Then

                    GlobalFunctions.rndTransNr = CStr(Rnd())
                    strSQL = strSQL & " AND F00712_REC_ID = " & GlobalFunctions.rndTransNr

                    Logger.WriteLog(LogCategory.Rec, " get stage A : " & strSQL)
                    strSQL = CommonCryptoEngine.EncryptSql(strSQL, "SQL_ENCRYPTION_KEY")
                    Logger.WriteLog(LogCategory.Rec, " get stage A decrypt : " & strSQL)
                End If
                Dim otbData As DataTable = GlobalFunctions.GetDataTable(strSQL, GlobalFunctions.DataProvider)
                ' No consignment row for this PCR means False without further queries.
                If otbData.Rows.Count > 0 Then

                    Dim objContDiet As New UCEContDietSegRequest

                    ' IBTDiet is read from a newly constructed control, so its value is whatever
                    ' that control holds on creation.
                    If (objContDiet.IBTDiet = CNT_FOUND_NO) Then

                        ' The year part is the first four characters of CurrentFinYear; a shorter
                        ' value makes Substring throw, which ends in the Catch.
                        strSQL = "SELECT SUM(F00712_CONSIGNMENT_NO) as CONS FROM T00712_CONSIGNMENT_MASTER " _
                                 & " WHERE F00712_CLIENT_NO = " & FrmDalvezoPCR.CurrentCommonClientNumber _
                                 & " AND F00712_FIRM_NO = " & FrmDalvezoPCR.CurrentFirmNumber _
                                 & " AND F00712_FIRM_NO = " & FrmDalvezoPCR.CurrentFirmNumber _
                                 & " AND F00712_YEAR_PART = " & GlobalFunctions.CurrentFinYear.Substring(0, 4) _
                                 & " "


                        If (GlobalFunctions.DataProvider = CSM_NEW) Then

                            GlobalFunctions.rndTransNr = CStr(Rnd())
                            strSQL = strSQL & " AND F00712_REC_ID = " & GlobalFunctions.rndTransNr

                            Logger.WriteLog(LogCategory.Rec, " get stage A : " & strSQL)
                            strSQL = CommonCryptoEngine.EncryptSql(strSQL, "SQL_ENCRYPTION_KEY")
                            Logger.WriteLog(LogCategory.Rec, " get stage A decrypt : " & strSQL)
                        End If
                        Dim dt1 As DataTable = GlobalFunctions.GetDataTable(strSQL, GlobalFunctions.DataProvider)
                        Dim con As Integer
                        ' con stays 0 when no row comes back; the test below treats that case as
                        ' True either way.
                        If dt1.Rows.Count > 0 Then
                            con = dt1.Rows(0).Item("CONS")
                        End If

                        ' Example: a sum of 998 gives True, while 999 or more gives False.
                        If dt1.Rows.Count = 0 Or con < 999 Then
                            Return True
                        End If


                        Return False
                    End If
                    Return False

                Else
                    Return False
                End If

            Catch ex As Exception
                ' After logging, the function ends without a Return, so an exception yields
                ' Boolean's default, False.
                GlobalFunctions.LogException(ex, Nothing)
            End Try

        End Function

#End Region 'Control Access Functions


    End Class

End Namespace
