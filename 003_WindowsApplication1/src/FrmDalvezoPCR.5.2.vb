' Handles the toolbar and button actions of a profile change request screen: edit, save, browse,
' find, accept, reject, call confirmation, signature viewing and exit. Save and the accept path
' meet in CallProcedure, which builds a delimited parameter list from the form's current client,
' transaction and flag state and runs one of three stored procedures. Browse and find select a
' request, store it in CurrentAdvRequestType, and reopen it through SearchClientCode; OnLoad
' reloads the form after each completed action. Option Compare Text makes every "=" and "<>"
' string test in this file case-insensitive, so a status of "pending" or a flag of "t" still
' matches.
Option Compare Text

Imports System.IO
Imports DevExpress.XtraEditors

Partial Public Class FrmDalvezoPCR
    Inherits DevExpress.XtraEditors.XtraForm

#Region " Const, Enum & Variable Declarations "

    'Local Variables

    ' CONSTANTS, ENUMERATORS and VARIABLES used THROUGHOUT the SCREEN.

#End Region
#Region " WriteDataToFile "
    ''' <summary>
    ''' Without an As clause the function returns Object, so callers get a boxed True or False.
    ''' StreamWriter(path) creates the file or overwrites an existing one, and the Using block
    ''' flushes and closes it even when Write throws, which is then reported through
    ''' CatchOperations.
    ''' </summary>
    Private Function WriteDataToFile(ByVal pFilePath As String, ByVal pFileData As String)
        Try

            Using lcFile As StreamWriter = New StreamWriter(pFilePath)
                lcFile.Write(pFileData)
            End Using

            Return True
        Catch ex As Exception
            CatchOperations(ex, Me)
            Return False
        End Try
    End Function

#End Region
#Region " GetOutputPath "
    ''' <summary>
    ''' Reads the CMOUTPUT entry of the Oracle dba_directories view owned by SYS; the query selects
    ''' directory_name, so the first column of the first row is what is returned.
    ''' </summary>
    Private Function GetOutputPath() As String

        Try

            Dim lcResultTable As DataTable
            lcResultTable = GetDataTable("select directory_name as VALUE from dba_directories where dba_directories.directory_name='CMOUTPUT' and owner='SYS'")

            ' A missing table or a query with no rows both give String.Empty rather than an error.
            If Not lcResultTable Is Nothing Then
                If lcResultTable.Rows.Count > 0 Then
                    Return CheckForNull(Of String)(lcResultTable.Rows(0)(0))
                End If
            End If
            Return String.Empty
        Catch ex As Exception
            ' After the exception is handled there is no Return, so the caller receives Nothing,
            ' not String.Empty.
            CatchOperations(ex, Me)
        End Try

    End Function

#End Region

#Region " Accept Request "

    ''' <summary>
    ''' Returns True only after the user confirms and CallProcedure succeeds; any exception ends in
    ''' CatchOperations and the default False.
    ''' </summary>
    Private Function AcceptRequest() As Boolean

        Try

            If CheckClientSelected(True) = False Then
                Return False
            End If

            ' CallProcedure is called below with no status, and Nothing equals none of "U", "E",
            ' "V" or "T", so it reads CurrentAdvRequestType.RequestTypeInDB; this check keeps that
            ' read from hitting Nothing.
            If CurrentAdvRequestType Is Nothing Then
                ZensatroShowMessage("No RequestType Selected to Accept.", , , , Me)
                Return False
            End If

            Dim lcRet As DialogResult = ZensatroShowMessage(" Do You Want To Accept this Profile Change Request ? ", _
                                                    ParentForm.Text, MessageBoxButtons.YesNo, MessageBoxIcon.Question, Me)
            If lcRet = Windows.Forms.DialogResult.Yes Then
                Dim lcReturnMsg As String = String.Empty
                If CallProcedure(lcReturnMsg, ProcedureCall.AcceptReject) = False Then
                    Return False
                End If
                ' The message shown here is the procedure's reply with its leading "99" and every
                ' "~" already removed by CallProcedure.
                ZensatroShowMessage(lcReturnMsg, , , , Me)
                ' Reloads the screen so the accepted request shows its new state.
                OnLoad()
                Return True

            Else
                Return False
            End If

        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try

    End Function

#End Region

    ''' <summary>
    ''' Only a request whose status is "Pending" (compared case-insensitively) can be rejected; the
    ''' reject reason dialog must also close with Yes before the form reloads and True is returned.
    ''' </summary>
    Private Function RejectRequest() As Boolean

        Try

            If CheckClientSelected(True) = False Then
                Return False
            End If

            If SelectedClientStatus <> ("Pending") Then
                ZensatroShowMessage(" Current Request Already " & SelectedClientStatus & ".", ParentForm.Text, MessageBoxButtons.OK, MessageBoxIcon.Information, Me)
                Return False
            End If


            Dim lcRet As DialogResult = ZensatroShowMessage(" Do You Want To Reject Profile Request ? ", _
                                                    ParentForm.Text, MessageBoxButtons.YesNo, MessageBoxIcon.Question, Me)
            If lcRet = Windows.Forms.DialogResult.Yes Then

                ' The Using block disposes the reason dialog on every path, including the early
                ' Return False when the dialog closes with anything but Yes.
                Using lcFrmPcrRej As New FrmDalvezoRejectReason()
                    If lcFrmPcrRej.ShowDialog(Me) <> Windows.Forms.DialogResult.Yes Then
                        Return False
                    End If
                End Using

                OnLoad()
                Return True

            Else
                Return False
            End If

        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try

    End Function

#Region " Call SP_ProfileUpdate "

    ''' <summary>
    ''' Returns True only when the procedure result starts with "99". lcReturnMsg is then set to the
    ''' message with the leading "99" and every "~" removed, so "99~Saved" becomes "Saved".
    ''' </summary>
    Friend Function CallProcedure(ByRef lcReturnMsg As String, _
                    Optional ByVal pbAcceptReject As ProcedureCall = ProcedureCall.RequestSave, _
                    Optional ByVal pcReqStatus As String = Nothing, Optional ByVal pcRejReason As String = Nothing, Optional ByVal icCallconfirm As String = Nothing) As Boolean
        ' Declared here but assigned only inside the Try, which picks the procedure name from the
        ' call type.
        Dim lcScheme As String

        Dim FormTypeNumber As Integer
        Dim callpanenable As String

        Dim objValidate1 As clsValidate

        Dim objValidate As clsValidate
        Dim lcQuery As String

        Try
            lcQuery = ""
            objValidate = New clsValidate
            ' Single quotes in CurrentFormType are doubled, so a form type written O'Brien is sent
            ' as O''Brien and stays inside the SQL literal; the number found is sent later as
            ' informtype.
            lcQuery = "Select nformno from tblpcrformtypelookup where Cformtype = '" & Replace(Trim(CurrentFormType), "'", "''") & "'"
            FormTypeNumber = objValidate.GetRecord(lcQuery)
            lcQuery = ""
            objValidate1 = New clsValidate
            ' The fetched value is passed unchanged to the procedure as icAllPan in the
            ' RequestSave branch.
            lcQuery = "Select callpanenable from tblclupdate where ntrannumber = " & CurrentTransNumber
            callpanenable = objValidate1.GetRecord(lcQuery)


            ' Each entry is one parameter written as name, direction ("I" or "O"), type code and
            ' value, joined by DD; oresult is the single output and is what LD_ExecProcedure hands
            ' back.
            Dim lcInParams As New ArrayList

            ' RequestSave sends every ProfileRequestFlag, the output directory, the mc...FileName
            ' values and the user, date and form details; frmSubSave calls GenerateFile before it
            ' reaches this branch.
            If pbAcceptReject = ProcedureCall.RequestSave Then

                With lcInParams

                    .Add("oresult" & DD & "O" & DD & DC & DD)
                    .Add("iuact" & DD & "I" & DD & "C" & DD & "U")

                    .Add("intrannumber" & DD & "I" & DD & "N" & DD & CurrentTransNumber)
                    .Add("icclientcode" & DD & "I" & DD & "C" & DD & CurrentClientCode)
                    .Add("incommonclientnumber" & DD & "I" & DD & "N" & DD & CurrentCommonClientNumber)
                    .Add("icfirmnumber" & DD & "I" & DD & "C" & DD & CurrentFirmNumber)

                    .Add("icbankflag" & DD & "I" & DD & "C" & DD & ProfileRequestFlag.BANKFLAG)
                    .Add("icdpflag" & DD & "I" & DD & "C" & DD & ProfileRequestFlag.DPFLAG)
                    .Add("icaddressflag" & DD & "I" & DD & "C" & DD & ProfileRequestFlag.ADDRESSFLAG)
                    .Add("iccontactflag" & DD & "I" & DD & "C" & DD & ProfileRequestFlag.CONTACTFLAG)
                    .Add("icpoaflag" & DD & "I" & DD & "C" & DD & ProfileRequestFlag.POAFLAG)
                    .Add("icthirdpartyflag" & DD & "I" & DD & "C" & DD & ProfileRequestFlag.THIRDPARTYFLAG)
                    .Add("ictradeacclosureflag" & DD & "I" & DD & "C" & DD & ProfileRequestFlag.TRADEACCLOSUREFLAG)
                    .Add("icdematacclosureflag" & DD & "I" & DD & "C" & DD & ProfileRequestFlag.DEMATACCLOSUREFLAG)
                    .Add("icsegmentupdatedflag" & DD & "I" & DD & "C" & DD & ProfileRequestFlag.SEGMENTFLAG)
                    .Add("icdormantflag" & DD & "I" & DD & "C" & DD & ProfileRequestFlag.DORMANTFLAG)
                    .Add("icexposureschemeflag" & DD & "I" & DD & "C" & DD & ProfileRequestFlag.EXPOSURESCHEMEFLAG)
                    .Add("icsmsflag" & DD & "I" & DD & "C" & DD & ProfileRequestFlag.SMSFLAG)
                    .Add("icnominationflag" & DD & "I" & DD & "C" & DD & ProfileRequestFlag.NOMINATIONFLAG)
                    .Add("icsignatureflag" & DD & "I" & DD & "C" & DD & ProfileRequestFlag.SIGNATUREFLAG)
                    .Add("icpanflag" & DD & "I" & DD & "C" & DD & ProfileRequestFlag.PANFLAG)
                    .Add("icecontractflag" & DD & "I" & DD & "C" & DD & ProfileRequestFlag.ECONTRACTFLAG)
                    .Add("icnamechangeflag" & DD & "I" & DD & "C" & DD & ProfileRequestFlag.NAMECHANGEFLAG)
                    .Add("iconlinedietflag" & DD & "I" & DD & "C" & DD & ProfileRequestFlag.ONLINEDIETFLAG)
                    ' GetOutputPath can return String.Empty, or Nothing after an error, and either
                    ' value is appended to the string as is.
                    .Add("icfiledir" & DD & "I" & DD & "C" & DD & GetOutputPath())
                    .Add("imfileparam" & DD & "I" & DD & "C" & DD & mcinParamFileName)
                    .Add("imbankdetails" & DD & "I" & DD & "C" & DD & mcbankFileName)
                    .Add("imdpdetails" & DD & "I" & DD & "C" & DD & mcDpFileName)
                    .Add("imsegmentfile" & DD & "I" & DD & "C" & DD & mcSegmentFileName)
                    .Add("impoafile" & DD & "I" & DD & "C" & DD & mcPoaFileName)
                    .Add("icbranchcode" & DD & "I" & DD & "C" & DD & CurrentBranchCode)
                    .Add("icidproofflag" & DD & "I" & DD & "C" & DD & ProfileRequestFlag.IDPROOFFLAG)
                    .Add("icdpnominationflag" & DD & "I" & DD & "C" & DD & ProfileRequestFlag.DPNOMINATIONFLAG)
                    ' The invariant culture fixes the layout whatever the machine's regional
                    ' settings, so day 5 of month 3 is always sent as 05/03 followed by the
                    ' four-digit year.
                    .Add("icDatePart" & DD & "I" & DD & "C" & DD & System.DateTime.Now.ToString("dd/MM/yyyy", System.Globalization.CultureInfo.InvariantCulture))

                    .Add("icusername" & DD & "I" & DD & "C" & DD & gcUserId)
                    .Add("icAuthorisationflag" & DD & "I" & DD & "C" & DD & ProfileRequestFlag.AUTHORISATIONFLAG)

                    .Add("icformcode" & DD & "I" & DD & "C" & DD & CurrentFormCode)
                    .Add("informtype" & DD & "I" & DD & "N" & DD & FormTypeNumber)
                    .Add("icsubcontactdetails" & DD & "I" & DD & "C" & DD & mcsubcontactdetails)
                    .Add("icannualincomeflag" & DD & "I" & DD & "C" & DD & ProfileRequestFlag.ANNUALINCOMEFLAG)
                    .Add("icdelinkingflag" & DD & "I" & DD & "C" & DD & ProfileRequestFlag.DELINKINGFLAG)
                    ' imChangesfile is always sent as a single space, not a file name.
                    .Add("imChangesfile" & DD & "I" & DD & "C" & DD & " ")
                    .Add("icdelinkremark" & DD & "I" & DD & "C" & DD & mcdelinkremark)
                    .Add("icAllPan" & DD & "I" & DD & "C" & DD & callpanenable)
                    .Add("iccommodityupdateflag" & DD & "I" & DD & "C" & DD & ProfileRequestFlag.COMMODITYFLAG)
                    .Add("imcommitemfile" & DD & "I" & DD & "C" & DD & mcCommodityFileName)

                End With


            ElseIf pbAcceptReject = ProcedureCall.AcceptReject Then
                Dim lcinvalue As String = String.Empty
                ' A reason passed in is sent as icRejectionReason below; without one an empty
                ' string is sent.
                If Not pcRejReason Is Nothing Then lcinvalue = pcRejReason

                With lcInParams
                    .Add("oresult" & DD & "O" & DD & DC & DD)
                    .Add("icStatus" & DD & "I" & DD & DC & DD & pcReqStatus)
                    .Add("intrannumber" & DD & "I" & DD & DN & DD & CurrentTransNumber)
                    .Add("incommonclientnumber" & DD & "I" & DD & DN & DD & CurrentCommonClientNumber)
                    .Add("icfirmnumber" & DD & "I" & DD & DC & DD & CurrentFirmNumber)
                    .Add("icBranchCode" & DD & "I" & DD & DC & DD & CurrentBranchCode)
                    ' Status codes "U", "E", "V" and "T" send request type 0; every other status,
                    ' Nothing included, sends CurrentAdvRequestType.RequestTypeInDB, so that
                    ' object must be set for those calls.
                    If pcReqStatus = "U" Or pcReqStatus = "E" Or pcReqStatus = "V" Or pcReqStatus = "T" Then
                        .Add("inRequestType" & DD & "I" & DD & DN & DD & "0")
                    Else
                        .Add("inRequestType" & DD & "I" & DD & DN & DD & CurrentAdvRequestType.RequestTypeInDB)
                    End If
                    .Add("icRejectionReason" & DD & "I" & DD & DC & DD & lcinvalue)
                    ' icCallconfirm is sent as whatever the caller passed, Nothing when omitted.
                    .Add("icCallconfirm" & DD & "I" & DD & DC & DD & icCallconfirm)

                    .Add("icusername" & DD & "I" & DD & DC & DD & gcUserId)
                End With
            ElseIf pbAcceptReject = ProcedureCall.PhysicalFormReceived Then

            End If


            ' For PhysicalFormReceived no parameters were added above, so that procedure is called
            ' with an empty list.
            lcScheme = String.Empty

            If pbAcceptReject = ProcedureCall.RequestSave Then
                lcScheme = "ZENSATRO.PK_PROFILEUPDATE.SP_PROFILEUPDATE"
            ElseIf pbAcceptReject = ProcedureCall.AcceptReject Then
                lcScheme = "ZENSATRO.PK_PROFILEUPDATE.sp_RequestAcceptReject"
            ElseIf pbAcceptReject = ProcedureCall.PhysicalFormReceived Then
                lcScheme = "ZENSATRO.PK_PROFILEUPDATE.SP_PhysicalFormReceived"
            End If

            Dim lcMessage
            Dim lcValues() As String

            lcMessage = ModDataCall.LD_ExecProcedure(lcScheme, lcInParams, gcUserId, gcUserPass, gcDataString(0), 1)
            lcValues = Split(lcMessage, "~")
            ' Replies are read by their first two characters: "01" shows the text between the
            ' first and second "~" (so "01~No data" shows "No data"), "99" means success, and
            ' anything else goes to Errormanager in full. A reply shorter than two characters
            ' makes Substring throw, which lands in CatchOperations and the default False.
            If lcMessage.Substring(0, 2) = "01" Then
                ZensatroShowMessage(lcValues(1), , , , Me)
                Return False
            ElseIf lcMessage.Substring(0, 2) <> "99" Then
                Errormanager.DisplayError(Errormanager.enmErrorStrings.ExecutionErr, lcMessage, Me.Text, "Call Procedure", gcUserId, Nothing)
                Return False
            Else
                lcReturnMsg = lcMessage.ToString.Substring(2).Replace("~", "").Trim


                Return True
            End If

        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try

    End Function

#End Region

#Region " frmSubEdit "
    ''' <summary>
    ''' Editing is refused with a message when the request's status flag is "T", "U" or "D"; any
    ''' other flag, including an empty one, switches to Edit mode. If tblclupdate has no matching
    ''' row nothing happens at all.
    ''' </summary>
    Private Sub frmSubEdit()

        Dim lcCSTATUSFLAG As String

        Dim lcquery As String

        Dim lcStatusnotequal As System.Data.DataTable

        Try
            If CheckClientSelected(True) = False Then
                Exit Sub
            End If
            lcquery = ""
            ' The trans number and common client number are quoted as text literals, and single
            ' quotes in the firm number are doubled.
            lcquery = "select cstatusflag from tblclupdate where ntrannumber = '" & CurrentTransNumber & "' and ncommonclientnumber = '" & CurrentCommonClientNumber & "' and cfirmnumber= '" & Replace(CurrentFirmNumber, "'", "''") & "'"
            lcStatusnotequal = GetDataTable(lcquery)
            lcCSTATUSFLAG = ""


            If lcStatusnotequal.Rows.Count > 0 Then
                lcCSTATUSFLAG = lcStatusnotequal.Rows(0).Item(0).ToString.Trim
                If lcCSTATUSFLAG = "T" Then
                    ZensatroShowMessage("After update in ld you can not edit the data", , , , Me)
                ElseIf lcCSTATUSFLAG = "U" Then
                    ZensatroShowMessage("At Received at HO stage you can not edit the data", , , , Me)
                ElseIf lcCSTATUSFLAG = "D" Then
                    ZensatroShowMessage("At Dispatch stage you can not edit the data", , , , Me)
                Else

                    OpModeChanged(OperationMode.Edit)

                    moldToolBar.LD_EnableDisableToolBar(brMainMenu, "Edit")

                    stitemClient.Enabled = True
                    stitemPcrRequestNo.Enabled = True
                    barbutProfReq.Enabled = True
                    barbutFlipLayout.Enabled = True
                    brEditClSearch.Enabled = True
                    ' The accept/reject choice stays disabled while the request is being edited.
                    rdoGrpAcceptReject.Enabled = False

                    Exit Sub

                End If
            End If


        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try

    End Sub
#End Region

#Region " frmSubSave "
    ''' <summary>
    ''' boolsave is cleared first and set True only after validation, file generation, the save
    ''' procedure and the reload have all succeeded, so any early exit leaves it False.
    ''' </summary>
    Private Sub frmSubSave()

        boolsave = False

        Dim lcRet As DialogResult = ZensatroShowMessage(" Do You Want To Save ?   ", _
                                  ParentForm.Text, MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question, Me)

        ' Yes continues with the save, No discards the edits by reloading the form, and Cancel
        ' leaves everything as it is.
        If lcRet = Windows.Forms.DialogResult.Yes Then

        ElseIf lcRet = Windows.Forms.DialogResult.No Then
            OnLoad()
            Exit Sub
        Else
            Exit Sub
        End If

        ' Moves focus off whichever editor is active before ValidateOnSave runs.
        txtFocus.Focus()

        If ValidateOnSave() = False Then
            ' Each early exit makes the same WaitForm.Instance call as the successful path, so no
            ' path leaves it without that call.
            WaitForm.Instance("Loading...") = False
            Exit Sub
        End If

        Try

            ' GenerateFile runs before CallProcedure, whose RequestSave parameters include the
            ' mc...FileName fields.
            If GenerateFile() = False Then
                WaitForm.Instance("Loading...") = False
                Exit Sub
            End If

            OpModeChanged(OperationMode.Save)

            WaitForm.Instance.SetLoadingMsg = "Saving..."
            Dim lcReturnMsg As String = String.Empty

            If CallProcedure(lcReturnMsg, ProcedureCall.RequestSave) = False Then
                WaitForm.Instance("Loading...") = False
                Exit Sub
            End If

            WaitForm.Instance("Loading...") = False


            ZensatroShowMessage(lcReturnMsg, , , , Me)
            ' The client code and trans number are copied before OnLoad runs, and SearchClientCode
            ' then reopens the request just saved with them.
            Dim lcCode As String = CurrentClientCode
            Dim lcTransNum As String = CurrentTransNumber
            OnLoad()

            SearchClientCode(lcCode, , , , lcTransNum)
            boolsave = True

        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try

    End Sub

#End Region

#Region " frmSubExcel "

    Private Sub frmSubExcel()

        Try


        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try

    End Sub

#End Region

#Region " frmSubBrowse "

    ''' <summary>
    ''' Shows the common browse grid over the query for mode 1, allowing several values, and opens
    ''' the chosen client from the returned comma-separated string.
    ''' </summary>
    Private Sub frmSubBrowse()

        Try

            Dim lcQuery As String = GetClientQuery(Nothing, Nothing, 1, Nothing, Nothing)
            Dim lcFrmBrowse As New FrmCommonBrowse()

            With lcFrmBrowse
                .pcBrowFormCap = "Browse : " & Text
                .pcColWidth = "80,80,80,80,80,80,80,80,80,80,80,80,80,80,80,80,80,80,80,80,80,80"
                .pcBrowQuery = lcQuery
                .pcBrowseInputString = "cclientcode,CommonClientNumber"
                .mbmultivalue = True
                .ShowDialog(Me)
                ' A Nothing return string ends the browse without searching.
                If .pcBrowRetString Is Nothing Then
                    Exit Sub
                End If
            End With

            Dim lcRetStr() As String = Split(lcFrmBrowse.pcBrowRetString, ",")
            If lcRetStr.Count > 0 Then

                ' The second returned value goes in the client code position and the first in the
                ' firm number position, following the order of pcBrowseInputString.
                SearchClientCode(lcRetStr(1), False, lcRetStr(0), False, Nothing, Nothing, Nothing, False)

            End If

            lcFrmBrowse = Nothing


        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try

    End Sub

#End Region

#Region " frmSubAdvanceBrowse "

    ''' <summary>
    ''' Loads the mode 5 client query into a table for the advanced browse dialog, whose result is a
    ''' tuple: Item2 is the selected row, and Item3 is the key of its request type entry.
    ''' </summary>
    Private Sub frmAdvSubBrowse()
        Try


            Dim lcQuery As String = GetClientQuery(Nothing, Nothing, 5, Nothing, Nothing)
            Dim ldtTemp As DataTable = GetDataTable(lcQuery)


            ' Both nominee flags are reset to "N" before a new client is chosen.
            CNOMINEEFLAG = "N"
            CDPNOMINEEFLAG = "N"
            Dim dirInfo As New System.IO.DirectoryInfo(AppDomain.CurrentDomain.BaseDirectory + "AdvanceBrowseLayout.xml")
            Dim lcFrmBrowse As New FrmAdvanceBrowse(ldtTemp, "Find Client ")

            Dim lcresult = lcFrmBrowse.ShowDialog(Me, 0)


            If lcresult.Item2 Is Nothing = False Then
                Dim lcSelectedClientCode = lcresult.Item2("ClientCode")
                Dim lcSelectedFirmNumber = lcresult.Item2("FirmNumber")
                Dim lcSelectedTransNumber = lcresult.Item2("TransNumber")
                ' The request type is stored before OnLoad runs, and its RequestTypeStatus is
                ' passed to SearchClientCode after the reload.
                Me.CurrentAdvRequestType = lcresult.Item2(lcresult.Item3)

                OnLoad()

                SearchClientCode(lcSelectedClientCode, False, lcSelectedFirmNumber, False, lcSelectedTransNumber, Me.CurrentAdvRequestType.RequestTypeStatus, Nothing, False)
            End If

        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try

    End Sub


#End Region

#Region " frmSubFind "

    ''' <summary>
    ''' Uses the search form over the mode 5 query; FrmAdvanceBrowse is created only to reach its
    ''' RequestTable when a row is chosen.
    ''' </summary>
    Private Sub frmSubFind()

        Try

            Dim lcQuery As String = GetClientQuery(Nothing, Nothing, 5, Nothing, Nothing)
            Dim lcFrmBrowse As New FrmAdvanceBrowse()
            Dim lcFrmSearch As New frmCommonSearch()
            With lcFrmSearch

                .pcSearchFormCap = "Find :" & Me.Text
                .pcColWidth = "80,80,80,80"

                .Height = 348
                .Width = 850


                .SearchSQL = lcQuery
                .OrderBy = " order by cldetail.ntrannumber "

                ' Each entry is a caption and the column it searches, with § between caption and
                ' column and ¥ between entries.
                .SearchFiledsList = "Client Code§clupdate.cClientCode¥" & _
                                     "Common ClientNumber§cldetail.nCommonClientNumber¥" & _
                                     "Trans Number§cldetail.ntrannumber¥" & _
                                     "Firm Number§cldetail.cfirmnumber¥" & _
                                     "Client Name§clmast.cclientname¥" & _
                                     "Branch Code§cldetail.cbranchcode¥" & _
                                     "PCR RequestNo§clupdate.Cpcrrequestno¥" & _
                                     "Trans Date§cldetail.dtrandate¥" & _
                                     "Form Number§clupdate.cformnumber¥" & _
                                     "Ld Code§ldcldetails.cowncode¥" & _
                                     "Request Type§cldetail.nreqtype "


                .ShowDialog(Me)
            End With

            Dim lcRetStr() As String = Split(lcFrmSearch.pcSearchRetString, DD)
            lcFrmSearch.Dispose()
            ' More than one value after splitting on DD means a row was chosen. Index 8 is the
            ' request type name, 11 its status, 4 the client code, 2 the firm number and 1 the
            ' trans number.
            If lcRetStr.Count > 1 Then
                ' A space is put before "Request", so a value such as "BankRequest" is looked up
                ' as "Bank Request".
                CurrentAdvRequestType = lcFrmBrowse.RequestTable(lcRetStr(8).ToString.Replace("Request", " Request"))
                CurrentAdvRequestType.RequestTypeStatus = lcRetStr(11)
                SearchClientCode(lcRetStr(4), False, lcRetStr(2), False, lcRetStr(1), CurrentAdvRequestType.RequestTypeStatus, Nothing, False)
            End If

            lcFrmSearch = Nothing
            lcFrmBrowse = Nothing
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try

    End Sub

#End Region

#Region " frmSubExit "
    ''' <summary>
    ''' Re-enables the menu's PCR Scan And Flip Update item before closing.
    ''' </summary>
    Private Sub frmSubExit()

        Try
            If XtraMessageBox.Show(" Do You Want To Exit ?   ", _
                                    "ZENSATRO - " + Me.Text, MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes Then
                With frmMenu
                    .mnuPcrScanUpdate.Enabled = True      'PCR Scan And Flip Update  
                End With
                Me.Close()
            End If
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try

    End Sub

#End Region

    ''' <summary>
    ''' After the user agrees, opens frmCallConfirmation, passing the selected request type's
    ''' RequestTypeInDB as text when one is set. A No result returns at once, and this handler does
    ''' nothing more for any other result.
    ''' </summary>
    Private Sub butconfirm_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butconfirm.Click

        Try
            Dim lcRet As DialogResult = ZensatroShowMessage(" Do You Want To Confirm Call for Profile request ? ", _
                                                   ParentForm.Text, MessageBoxButtons.YesNo, MessageBoxIcon.Question, Me)
            If lcRet = DialogResult.Yes Then
                Dim lcfrmCallConf As frmCallConfirmation
                If CurrentAdvRequestType Is Nothing Then
                    lcfrmCallConf = New frmCallConfirmation
                Else
                    lcfrmCallConf = New frmCallConfirmation(CStr(CurrentAdvRequestType.RequestTypeInDB))
                End If

                If lcfrmCallConf.ShowDialog(Me) = DialogResult.No Then
                    Exit Sub
                End If
            Else
                Exit Sub
            End If

        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try

    End Sub

    ''' <summary>
    ''' The signature form is shown first and then loaded by account type: 2, 3, 6 and 7 use
    ''' "BoCdslSignature", 4 and 5 use "BoNsdlSignature", and 1 uses "BoLDSignature". Any other
    ''' value leaves the form open with no ShowscannedBosign call.
    ''' </summary>
    Private Sub cmdView_sign_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdView_sign.Click

        Try
            Dim frmvsign As New frmVSign

            frmvsign.Show()

            If nAccountType = 2 Or nAccountType = 3 Or nAccountType = 6 Or nAccountType = 7 Then
                frmvsign.ShowscannedBosign(CurrentCommonClientNumber, "BoCdslSignature", True)
            ElseIf nAccountType = 4 Or nAccountType = 5 Then
                frmvsign.ShowscannedBosign(CurrentCommonClientNumber, "BoNsdlSignature", True)
            ElseIf nAccountType = 1 Then
                frmvsign.ShowscannedBosign(CurrentCommonClientNumber, "BoLDSignature", True)
            End If

        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try

    End Sub

End Class
