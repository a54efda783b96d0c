' Builds the upload files for a client profile update request and sends each one on. GenerateFile
' is the entry point. It gets one request entity per request type through GetRequestEntity, loads
' the stored change flags with checkRequest, and runs confirmations and contact-detail checks. It
' then writes a signature image and the CSV files, and all of these files share one GUID-based
' file ID. Each Create*File method here turns a detail collection into FileSeparator-delimited
' rows, writes them under gcLocalOutPutFolder, transfers the file and sets the matching
' ProfileRequestFlag member. Option Compare Text makes every = string test in this file
' case-insensitive, so a flag of "y" counts the same as "Y".
Option Compare Text

Imports System.Text
Imports System.IO
Imports CCMService.Entity
Imports System.Activator
Imports CCMService
Imports CCMService.enums

Partial Public Class FrmDalvezoPCR
    Inherits DevExpress.XtraEditors.XtraForm

    'To check which tab is open

    Private Function CreateDpFile(ByVal pBankDpExposure As BankDPExposureRequest,
                                  ByVal pFileID As String) As Boolean
        ' Writes the DP details CSV only when at least one row is marked for deletion. Once that
        ' holds, every row in DPDetail is written, not just the marked ones. The result is True
        ' unless the local write, the transfer or an exception fails.
        Try
            ' A missing collection counts as success: no file is written, DPFLAG is left untouched
            ' and GenerateFile moves on to the next file.
            If pBankDpExposure.DPDetail Is Nothing Then Return True
            Dim mcDpFileData As StringBuilder
            Dim mcStr As String
            Dim mnRecordCount As Integer
            mcDpFileData = New StringBuilder    'Create a new StringBuilder.
            ' Under Option Compare Text this count also includes rows whose DeleteFlag is "y".
            mnRecordCount = (From item In pBankDpExposure.DPDetail Where item.DeleteFlag = "Y" Select item).Count()
            If mnRecordCount > 0 Then
                ' Set before the file is written, so DPFLAG stays "Y" even if the write or the
                ' transfer below fails.
                ProfileRequestFlag.DPFLAG = "Y"
                For Each item In pBankDpExposure.DPDetail
                    mcDpFileData.Append(item.DpCode & FileSeparator)
                    mcDpFileData.Append(item.DpId & FileSeparator)
                    mcDpFileData.Append(item.IsDefaultFlag & FileSeparator)
                    ' The three request-level switches are repeated on every row as 1 or 0. For
                    ' example, IsDpClientMaster "Y", IsHoldingStat "N" and IsTransState "y" give
                    ' 1, 0, 1 in these three columns of each row.
                    If pBankDpExposure.IsDpClientMaster = "Y" Then
                        mcDpFileData.Append("1" & FileSeparator)
                    Else
                        mcDpFileData.Append("0" & FileSeparator)
                    End If
                    If pBankDpExposure.IsHoldingStat = "Y" Then
                        mcDpFileData.Append("1" & FileSeparator)
                    Else
                        mcDpFileData.Append("0" & FileSeparator)
                    End If
                    If pBankDpExposure.IsTransState = "Y" Then
                        mcDpFileData.Append("1" & FileSeparator)
                    Else
                        mcDpFileData.Append("0" & FileSeparator)
                    End If
                    ' Each row ends with the firm number and the row's own DeleteFlag, each
                    ' followed by FileSeparator, so the line ends in a separator before the
                    ' newline.
                    mcDpFileData.Append(CurrentFirmNumber & FileSeparator)
                    mcDpFileData.Append(item.DeleteFlag & FileSeparator)
                    mcDpFileData.Append(vbNewLine)
                Next
                ' Unlike the other files here, the closing separator is followed by a line break.
                mcDpFileData.AppendLine(FileSeparator)
                ' Kept in the form field mcDpFileName. With a file ID of "abc" the name is
                ' DpDetailsabc.csv and the full path is gcLocalOutPutFolder\DpDetailsabc.csv.
                mcDpFileName = String.Format("DpDetails{0}", pFileID) & ".csv"
                mcStr = gcLocalOutPutFolder & "\" & mcDpFileName
                ' A failed local write returns False without a message from this method and skips
                ' the transfer.
                If Not WriteDataToFile(mcStr, mcDpFileData.ToString) Then Return False

                ' The transfer gets the folder and the bare file name separately, so it depends on
                ' the file just written under exactly that name.
                If Not Ftptransfer(gcLocalOutPutFolder, mcDpFileName) Then
                    ' On a failed transfer the wait form is closed, then the user is told, and
                    ' False stops GenerateFile before the remaining files.
                    WaitForm.Instance("Loading...", Nothing) = False
                    ZensatroShowMessage("Unable to transfer DpDetails File.", Nothing, MessageBoxButtons.OK, MessageBoxIcon.Information, Me)
                    Return False
                End If
            End If
        Catch ex As Exception
            ' Any exception, including one from the count query or a string concatenation, is
            ' handed to CatchOperations with this form and reported as False.
            CatchOperations(ex, Me)
            Return False
        End Try
        Return True
    End Function

    Private Function CreateSegmentFile(ByVal pEConDietSeg As EContDietRequest,
                                       ByVal pFileID As String) As Boolean
        ' Follows the DP file pattern for SegmentDetail. A single row with Flag "Y" sets
        ' SEGMENTFLAG and causes every segment row to be written with exchange, activation, flag
        ' and firm number.
        Try
            If pEConDietSeg.SegmentDetail Is Nothing Then Return True
            Dim mcDpFileData As StringBuilder
            Dim mcStr As String
            Dim mnRecordCount As Integer
            mcDpFileData = New StringBuilder    'Create a new StringBuilder.
            ' Counts Flag rather than a delete flag, and under Option Compare Text "y" also
            ' counts.
            mnRecordCount = (From item In pEConDietSeg.SegmentDetail Where item.Flag = "Y" Select item).Count()
            If mnRecordCount > 0 Then
                ProfileRequestFlag.SEGMENTFLAG = "Y"
                For Each item In pEConDietSeg.SegmentDetail
                    mcDpFileData.Append(item.Exchange & FileSeparator)
                    mcDpFileData.Append(item.SegActivated & FileSeparator)
                    mcDpFileData.Append(item.Flag & FileSeparator)
                    mcDpFileData.Append(CurrentFirmNumber & FileSeparator)
                    mcDpFileData.Append(vbNewLine)
                Next
                ' The file ends with one FileSeparator and no trailing line break.
                mcDpFileData.Append(FileSeparator)
                ' With file ID "abc" this gives Segmentabc.csv, kept in mcSegmentFileName for the
                ' rest of the form.
                mcSegmentFileName = String.Format("Segment{0}", pFileID) & ".csv"
                mcStr = gcLocalOutPutFolder & "\" & mcSegmentFileName

                If Not WriteDataToFile(mcStr, mcDpFileData.ToString) Then Return False

                If Not Ftptransfer(gcLocalOutPutFolder, mcSegmentFileName) Then
                    WaitForm.Instance("Loading...", Nothing) = False
                    ZensatroShowMessage("Unable to transfer Segment File.", Nothing, MessageBoxButtons.OK, MessageBoxIcon.Information, Me)
                    Return False
                End If
            End If
        Catch ex As Exception
            CatchOperations(ex, Me)
            Return False
        End Try
        Return True
    End Function

    Private Function CreateCommodityFile(ByVal pEConDietSeg As EContDietRequest,
                                       ByVal pFileID As String) As Boolean
        ' Commodity rows carry only item, flag and exchange, without the firm number that the DP,
        ' segment and POA rows append.
        Try
            If pEConDietSeg.CommodityDetail Is Nothing Then Return True
            Dim mcDpFileData As StringBuilder
            Dim mcStr As String
            Dim mnRecordCount As Integer
            mcDpFileData = New StringBuilder    'Create a new StringBuilder.
            mnRecordCount = (From item In pEConDietSeg.CommodityDetail Where item.CommFlag = "Y" Select item).Count()
            ' The Or also writes the file when COMMODITYFLAG was already "Y" before this call,
            ' even if no row is flagged. In that case all rows go out with their current CommFlag
            ' values.
            If mnRecordCount > 0 Or ProfileRequestFlag.COMMODITYFLAG = "Y" Then
                ProfileRequestFlag.COMMODITYFLAG = "Y"
                For Each item In pEConDietSeg.CommodityDetail
                    mcDpFileData.Append(item.CommodityItem & FileSeparator)
                    mcDpFileData.Append(item.CommFlag & FileSeparator)
                    mcDpFileData.Append(item.CommExchange & FileSeparator)
                    mcDpFileData.Append(vbNewLine)
                Next
                mcDpFileData.Append(FileSeparator)
                ' With file ID "abc" this gives CommodityDetabc.csv.
                mcCommodityFileName = String.Format("CommodityDet{0}", pFileID) & ".csv"
                mcStr = gcLocalOutPutFolder & "\" & mcCommodityFileName

                If Not WriteDataToFile(mcStr, mcDpFileData.ToString) Then Return False

                If Not Ftptransfer(gcLocalOutPutFolder, mcCommodityFileName) Then
                    WaitForm.Instance("Loading...", Nothing) = False
                    ZensatroShowMessage("Unable to transfer Commodity Details File.", Nothing, MessageBoxButtons.OK, MessageBoxIcon.Information, Me)
                    Return False
                End If
            End If
        Catch ex As Exception
            CatchOperations(ex, Me)
            Return False
        End Try
        Return True
    End Function

    Private Function CreatePOAFile(ByVal pThridParty As ThirdPartyRequest,
                                  ByVal pFileID As String) As Boolean
        ' Mirrors the DP file for PoaDetails. Any row with DeleteFlag "Y" sets POAFLAG and writes
        ' all rows, each with nine separated columns ending with the POA option type.
        Try
            If pThridParty.PoaDetails Is Nothing Then Return True
            Dim mcDpFileData As StringBuilder
            Dim mcStr As String
            Dim mnRecordCount As Integer
            mcDpFileData = New StringBuilder    'Create a new StringBuilder.
            mnRecordCount = (From item In pThridParty.PoaDetails Where item.DeleteFlag = "Y" Select item).Count()
            If mnRecordCount > 0 Then
                ProfileRequestFlag.POAFLAG = "Y"
                For Each item In pThridParty.PoaDetails
                    mcDpFileData.Append(item.Holder & FileSeparator)
                    mcDpFileData.Append(item.PoaId & FileSeparator)
                    mcDpFileData.Append(item.ActivationDt & FileSeparator)
                    mcDpFileData.Append(item.DeActivationDt & FileSeparator)
                    mcDpFileData.Append(item.StatusFlag & FileSeparator)
                    mcDpFileData.Append(item.PoaType & FileSeparator)
                    mcDpFileData.Append(item.DeleteFlag & FileSeparator)
                    mcDpFileData.Append(CurrentFirmNumber & FileSeparator)
                    mcDpFileData.Append(item.PoaOptionType & FileSeparator)
                    mcDpFileData.Append(vbNewLine)
                Next
                mcDpFileData.Append(FileSeparator)
                ' With file ID "abc" this gives Poaabc.csv, kept in mcPoaFileName.
                mcPoaFileName = String.Format("Poa{0}", pFileID) & ".csv"
                mcStr = gcLocalOutPutFolder & "\" & mcPoaFileName

                If Not WriteDataToFile(mcStr, mcDpFileData.ToString) Then Return False


                If Not Ftptransfer(gcLocalOutPutFolder, mcPoaFileName) Then
                    WaitForm.Instance("Loading...", Nothing) = False
                    ZensatroShowMessage("Unable to transfer Poa File.", Nothing, MessageBoxButtons.OK, MessageBoxIcon.Information, Me)
                    Return False
                End If
            End If
        Catch ex As Exception

            CatchOperations(ex, Me)
            Return False
        End Try
        Return True
    End Function

    Private Function GetRequestEntity(Of t)(reqType As ProfileRequestType) As RequestStructBase
        ' If a tab for reqType is already open, the entity held by that tab's user control (the
        ' second item of the returned tuple) is reused, so the files are built from what that tab
        ' holds. Otherwise a new t is built with Activator.CreateInstance, which needs a public
        ' parameterless constructor, and the result must convert to RequestStructBase.
        Try
            Dim retunEnt As RequestStructBase = Nothing

            If OpenRequestTab.Contains(reqType) Then
                retunEnt = GetReqOpenUserControl(reqType).Item2
            Else
                retunEnt = CreateInstance(GetType(t))
            End If

            Return retunEnt
        Catch ex As Exception
            ' On an exception the error goes to CatchOperations and the function ends without a
            ' Return, so the caller receives Nothing.
            CatchOperations(ex, Me)
        End Try


    End Function

    Public Function checkRequest(ByVal pAddType As AddressContRequest,
                                ByVal pThridParty As ThirdPartyRequest,
                                ByVal pBankDpExposure As BankDPExposureRequest,
                                ByVal pEConDietSeg As EContDietRequest,
                                ByVal pNomRequest As NomineeRequest,
                                ByVal pNameSign As NameSignRequest)
        ' Reads the stored change flags for the current transaction, common client and firm from
        ' tblclupdate and copies them onto the request entities. The query must return at least
        ' one row and only the first is read. With no row, Rows(0) throws to the caller, since
        ' this method has no Try.
        Dim lcSqlKtps As String = ""
        Dim ldDataTable As DataTable = New DataTable()

        lcSqlKtps = " select cbankflag,cdpflag,caddressflag,ccontactflag,cpoaflag,cthirdpartyflag, "
        lcSqlKtps = lcSqlKtps & " ctradeacclosureflag, cdematacclosureflag, csegmentflag, cdormantflag, cexposureschemeflag, "
        lcSqlKtps = lcSqlKtps & " csmsflag, cnominationflag, csignatureflag, cpanflag, cecontractflag, cnamechangeflag, "
        lcSqlKtps = lcSqlKtps & " conlinedietflag, cidproofflag, cdpnominationflag, cAuthorisationchangeflag , Cannualincomeflag,ccommodityupdateflag "
        lcSqlKtps = lcSqlKtps & " from tblclupdate "
        lcSqlKtps = lcSqlKtps & " where ntrannumber =  " & CurrentTransNumber
        lcSqlKtps = lcSqlKtps & " and ncommonclientnumber = " & CurrentCommonClientNumber
        ' Single quotes in the firm number are doubled so the value stays inside the SQL literal;
        ' for example A'B becomes A''B. The two numbers above are concatenated without quotes.
        lcSqlKtps = lcSqlKtps & " and cfirmnumber = '" & Replace(CurrentFirmNumber, "'", "''") & "' "
        ldDataTable = GetDataTable(lcSqlKtps)
        ' Each column value is stored as text through ToString, so a database null arrives as an
        ' empty string rather than "Y" or "N".
        pAddType.AddressChanged = ldDataTable.Rows(0)("caddressflag").ToString()
        pAddType.ContactChanged = ldDataTable.Rows(0)("ccontactflag").ToString()
        pAddType.ProofIDChanged = ldDataTable.Rows(0)("cidproofflag").ToString()
        pBankDpExposure.BankChanged = ldDataTable.Rows(0)("cbankflag").ToString()
        pBankDpExposure.DPChanged = ldDataTable.Rows(0)("cdpflag").ToString()
        pBankDpExposure.ExposureChanged = ldDataTable.Rows(0)("cexposureschemeflag").ToString()
        pThridParty.TradingACClosureDTChanged = ldDataTable.Rows(0)("ctradeacclosureflag").ToString()
        pThridParty.DPACClosureDTChanged = ldDataTable.Rows(0)("cdematacclosureflag").ToString()
        pThridParty.AuthorisationDetails = ldDataTable.Rows(0)("cAuthorisationchangeflag").ToString()
        pThridParty.ThirdPartyAuth = ldDataTable.Rows(0)("cthirdpartyflag").ToString()
        pThridParty.DormACActivateChanged = ldDataTable.Rows(0)("cdormantflag").ToString()
        pThridParty.NewPanNoChanged = ldDataTable.Rows(0)("cpanflag").ToString()
        pThridParty.PoaChanged = ldDataTable.Rows(0)("cpoaflag").ToString()
        pEConDietSeg.ContractChanged = ldDataTable.Rows(0)("cecontractflag").ToString()
        pEConDietSeg.OnlineDietChanged = ldDataTable.Rows(0)("conlinedietflag").ToString()
        pEConDietSeg.SegmentChanged = ldDataTable.Rows(0)("csegmentflag").ToString()
        pEConDietSeg.SmsActiveFlag = ldDataTable.Rows(0)("csmsflag").ToString()
        pEConDietSeg.AnnualIncomeChanged = ldDataTable.Rows(0)("Cannualincomeflag").ToString()
        pEConDietSeg.CommodityChanged = ldDataTable.Rows(0)("ccommodityupdateflag").ToString()
        pNameSign.NameChanged = ldDataTable.Rows(0)("cnamechangeflag").ToString()
        pNameSign.SignChanged = ldDataTable.Rows(0)("csignatureflag").ToString()
        ' The return value is always Nothing, and GenerateFile does not use it.
        Return Nothing
    End Function

    ''' <summary>
    ''' Runs the whole save. It builds six request entities, loads the stored flags, then calls
    ''' AssignRequestChange. Next it asks for confirmation or validates contact details depending on
    ''' CurrentAdvRequestType.RequestTypeInDB, and finally writes the signature and the files in a
    ''' fixed order. The first failing step returns False and later files are not written; True
    ''' comes only when every file step succeeds.
    ''' </summary>
    Private Function GenerateFile() As Boolean

        Try

            Dim mbOrgFlag As Boolean

            Dim pAddType As AddressContRequest
            Dim pThridParty As ThirdPartyRequest
            Dim pEConDietSeg As EContDietRequest
            Dim pBankDpExposure As BankDPExposureRequest
            Dim pNomRequest As NomineeRequest
            Dim pNameSign As NameSignRequest

            ' Each entity comes from its open tab if there is one; otherwise it is a new empty
            ' instance.
            pAddType = GetRequestEntity(Of AddressContRequest)(ProfileRequestType.Address_Contact)
            pThridParty = GetRequestEntity(Of ThirdPartyRequest)(ProfileRequestType.ThirdPartyAuthorisation)
            pEConDietSeg = GetRequestEntity(Of EContDietRequest)(ProfileRequestType.E_Contract_DietActivation)
            pBankDpExposure = GetRequestEntity(Of BankDPExposureRequest)(ProfileRequestType.Bank_DPDetails_Expose)
            pNomRequest = GetRequestEntity(Of NomineeRequest)(ProfileRequestType.Nominee)
            pNameSign = GetRequestEntity(Of NameSignRequest)(ProfileRequestType.NameSignChange)

            ' Runs before AssignRequestChange, so that call receives entities that already carry
            ' the flags copied from tblclupdate.
            checkRequest(pAddType,
                         pThridParty,
                         pBankDpExposure,
                         pEConDietSeg,
                         pNomRequest,
                         pNameSign)
            mbOrgFlag = ProfileRequestFlag.IsEdited
            AssignRequestChange(pAddType,
                             pThridParty,
                             pBankDpExposure,
                             pEConDietSeg,
                             pNomRequest,
                            pNameSign)

            ' For request types 7 and 18 the user must press OK on the balance reminder. Cancel
            ' stops the save before any validation or file work.
            If CurrentAdvRequestType.RequestTypeInDB = 7 Then              ' Trade Account Closure
                If ZensatroShowMessage("Hope Credit / Stock balance has been  transferred / Debit cleared (in case any) in the client account", "ZENSATRO - " & Me.Text, MessageBoxButtons.OKCancel, MessageBoxIcon.Information, Nothing) = Windows.Forms.DialogResult.OK Then

                Else
                    Return False
                End If

            End If
            If CurrentAdvRequestType.RequestTypeInDB = 18 Then
                If ZensatroShowMessage("Hope Credit / Stock balance has been  transferred / Debit cleared (in case any) in the client account", "ZENSATRO - " & Me.Text, MessageBoxButtons.OKCancel, MessageBoxIcon.Information, Nothing) = Windows.Forms.DialogResult.OK Then

                Else
                    Return False
                End If

            End If

            ' The contact checks for request type 4 run in this order and stop at the first hit,
            ' so the user sees one message per attempt.
            If CurrentAdvRequestType.RequestTypeInDB = 4 Then
                ' Matched case-insensitively anywhere in the trimmed address, and this rejection
                ' applies whatever EmailRelation holds. If EmailId is Nothing, ToString throws
                ' into the outer Catch.
                If pAddType.EmailId.ToString.Trim.IndexOf("@dalvezo", StringComparison.OrdinalIgnoreCase) >= 0 Then
                    ZensatroShowMessage("Email id does not allowed", Nothing, MessageBoxButtons.OK, MessageBoxIcon.Information, Me)
                    Return False
                End If
                Dim cSqlStr1 As String = ""
                'Checks Added For EMAIL ID
                cSqlStr1 = ""
                ' A blank or whitespace-only address skips the duplicate lookups. A match under
                ' another owner code in the same firm blocks the save only when EmailRelation is
                ' "0".
                If (pAddType.EmailId.ToString.Trim) <> "" Then
                    cSqlStr1 = " select Email  from Clemaildetail@cmldlink  where Email = '" & Replace(pAddType.EmailId.ToString.Trim, "'", "''") & "' and oowncode <> '" & Replace(CurrentLdCodeNo, "'", "''") & "' and Firmnumber = '" & Replace(CurrentFirmNumber, "'", "''") & "' "
                    Dim dt As DataTable = GetDataTable(cSqlStr1)
                    If dt.Rows.Count > 0 Then
                        If pAddType.EmailRelation = "0" Then
                            ZensatroShowMessage("Email Id already exists, kindly ensure to obtain Ownership Declaration of Contact Details", Nothing, MessageBoxButtons.OK, MessageBoxIcon.Information, Me)
                            Return False
                        End If
                    End If
                End If
                Dim cSqlStr3 As String = ""
                cSqlStr3 = ""
                If (pAddType.EmailId.ToString.Trim) <> "" Then
                    ' Second duplicate source for the address: the same email on a different
                    ' common client number, again blocking only when EmailRelation is "0".
                    cSqlStr3 = " select cemailaddress , ncommonclientnumber from tblnsdlcldetails  where cemailaddress = '" & Replace(pAddType.EmailId.ToString.Trim, "'", "''") & "' and ncommonclientnumber <> " & CurrentCommonClientNumber
                    Dim dt3 As DataTable = GetDataTable(cSqlStr3)
                    If dt3.Rows.Count > 0 Then
                        If pAddType.EmailRelation = "0" Then
                            ZensatroShowMessage("Email Id already exists, kindly ensure to obtain Ownership Declaration of Contact Details", Nothing, MessageBoxButtons.OK, MessageBoxIcon.Information, Me)
                            Return False
                        End If
                    End If
                End If
                Dim cSqlStr7 As String = ""
                cSqlStr7 = ""
                If (pAddType.MobileNo.ToString.Trim) <> "" Then
                    ' A mobile number found in the employee table always blocks the save, whatever
                    ' MobileRelation holds.
                    cSqlStr7 = " select mobile from ldmdm.tblemployee@cmmdmlink  where mobile = '" & Replace(pAddType.MobileNo.ToString.Trim, "'", "''") & "' "
                    Dim dt7 As DataTable = GetDataTable(cSqlStr7)
                    If dt7.Rows.Count > 0 Then
                        ZensatroShowMessage("Contact details of Dalvezo Official can not be updated, kindly ensure to obtain Client’s own Contact Details", Nothing, MessageBoxButtons.OK, MessageBoxIcon.Information, Me)
                        Return False
                    End If
                End If

                Dim cSqlStr8 As String = ""
                ''08.09.16 Checks Added For MOBILE NUMBER

                cSqlStr8 = ""
                If (pAddType.MobileNo.ToString.Trim) <> "" Then
                    ' A mobile number found on another common client in tblcldetails blocks the
                    ' save only when MobileRelation is "0". The same rule applies to the
                    ' owner-code check and the tblnsdlcldetails check that follow.
                    cSqlStr8 = " select cmobilenumber from tblcldetails  where cmobilenumber = '" & Replace(pAddType.MobileNo.ToString.Trim, "'", "''") & "' and ncommonclientnumber <> " & CurrentCommonClientNumber
                    Dim dt8 As DataTable = GetDataTable(cSqlStr8)
                    If dt8.Rows.Count > 0 Then
                        If pAddType.MobileRelation = "0" Then
                            ZensatroShowMessage("Mobile Number already exists, kindly ensure to obtain Ownership Declaration of Contact Details", Nothing, MessageBoxButtons.OK, MessageBoxIcon.Information, Me)
                            Return False
                        End If
                    End If
                End If

                Dim cSqlStr6 As String = ""
                cSqlStr6 = ""
                If (pAddType.MobileNo.ToString.Trim) <> "" Then
                    ' Excludes rows with the current owner code and limits the search to the
                    ' current firm, both with quotes doubled as in the other queries.
                    cSqlStr6 = " select Mobile from Accountaddressdetail@cmldlink  where Mobile = '" & Replace(pAddType.MobileNo.ToString.Trim, "'", "''") & "' and oowncode <> '" & Replace(CurrentLdCodeNo, "'", "''") & "' and Firmnumber = '" & Replace(CurrentFirmNumber, "'", "''") & "' "
                    Dim dt6 As DataTable = GetDataTable(cSqlStr6)
                    Dim dt66 As DataTable = GetDataTable(cSqlStr6)
                    If dt66.Rows.Count > 0 Then
                        If pAddType.MobileRelation = "0" Then
                            ZensatroShowMessage("Mobile Number already exists, kindly ensure to obtain Ownership Declaration of Contact Details", Nothing, MessageBoxButtons.OK, MessageBoxIcon.Information, Me)
                            Return False
                        End If
                    End If
                End If

                Dim cSqlStr2 As String = ""
                cSqlStr2 = ""
                If (pAddType.MobileNo.ToString.Trim) <> "" Then
                    cSqlStr2 = " select cmobilenumber from tblnsdlcldetails  where cmobilenumber = '" & Replace(pAddType.MobileNo.ToString.Trim, "'", "''") & "' and ncommonclientnumber <> " & CurrentCommonClientNumber
                    Dim dt2 As DataTable = GetDataTable(cSqlStr2)
                    If dt2.Rows.Count > 0 Then
                        If pAddType.MobileRelation = "0" Then
                            ZensatroShowMessage("Mobile Number already exists, kindly ensure to obtain Ownership Declaration of Contact Details", Nothing, MessageBoxButtons.OK, MessageBoxIcon.Information, Me)
                            Return False
                        End If
                    End If
                End If

                Dim cSqlStr5 As String = ""
                cSqlStr5 = ""
                If (pAddType.MobileNo.ToString.Trim) <> "" Then
                    cSqlStr5 = " select mobile from ldmdm.tblemployee@cmmdmlink  where mobile = '" & Replace(pAddType.MobileNo.ToString.Trim, "'", "''") & "' "
                    Dim dt5 As DataTable = GetDataTable(cSqlStr5)
                    If dt5.Rows.Count > 0 Then
                        ZensatroShowMessage("Contact details of Dalvezo Official can not be updated, kindly ensure to obtain Client’s own Contact Details", Nothing, MessageBoxButtons.OK, MessageBoxIcon.Information, Me)
                        Return False
                    End If
                End If

            End If

            ' IsEdited is read only after checkRequest and AssignRequestChange have run. With
            ' nothing edited, no wait form is shown and no file is produced.
            If Not ProfileRequestFlag.IsEdited Then
                ZensatroShowMessage("No data edited for saving.", Nothing, MessageBoxButtons.OK, MessageBoxIcon.Information, Me)
                Return False
            End If

            ' From here on the wait form is visible. The failure branches below that close it call
            ' WaitForm.Instance with False before showing their message.
            WaitForm.Instance("Generating File...", Me) = True

            If pNameSign.SignChanged = "Y" Then
                ' The path is folder\Sign_<first three characters of the firm number>_<common
                ' client number>.bmp; for firm ABC01 and client 1234 it is
                ' gcLocalOutPutFolder\Sign_ABC_1234.bmp. A firm number shorter than three
                ' characters makes Substring throw.
                mcSignImageFileName = String.Format("{2}\Sign_{0}_{1}.bmp", CurrentFirmNumber.Substring(0, 3), CurrentCommonClientNumber, gcLocalOutPutFolder)

                ' Any earlier image with the same name is removed first, so Save writes a new
                ' file.
                If System.IO.File.Exists(mcSignImageFileName) Then
                    System.IO.File.Delete(mcSignImageFileName)
                End If

                pNameSign.Sign.Save(mcSignImageFileName)

                ' Unlike the CSV files, the signature goes through Ftp_Transfer with its full path
                ' and the "DOCUMENT" category. A failure here stops the save before any CSV is
                ' written.
                If Not Ftp_Transfer(mcSignImageFileName, Nothing, Nothing, Nothing, -1, "DOCUMENT") Then
                    WaitForm.Instance("Loading...", Nothing) = False
                    ZensatroShowMessage("Unable to transfer Signature File.", Nothing, MessageBoxButtons.OK, MessageBoxIcon.Information, Me)
                    Return False
                End If
            Else
                ' Cleared when the signature is unchanged, so mcSignImageFileName does not keep a
                ' path from an earlier save.
                mcSignImageFileName = String.Empty
            End If

            Dim cGuid As Guid = Guid.NewGuid()
            ' Guid.ToString gives 36 characters with four hyphens. Removing them leaves 32 hex
            ' digits, and this one ID is passed to every file below, so all files of a save share
            ' it.
            Dim cFileID As String = cGuid.ToString().Replace("-", "")

            ' Only when DP nomination is flagged, each of the six nominee and guardian address
            ' lines may be at most 36 characters. A length of 36 passes, while 37 stops the save
            ' before any CSV is written.
            If ProfileRequestFlag.DPNOMINATIONFLAG = "Y" Then
                If pNomRequest.DpNomAdd1.Length > 36 Or pNomRequest.DpNomAdd2.Length > 36 Or pNomRequest.DpNomAdd3.Length > 36 Or pNomRequest.DpGuarAdd1.Length > 36 Or pNomRequest.DpGuarAdd2.Length > 36 Or pNomRequest.DpGuarAdd3.Length > 36 Then
                    WaitForm.Instance("Loading...", Nothing) = False
                    ZensatroShowMessage("Address Length can not be greater than 36 fo DP.", Nothing, MessageBoxButtons.OK, MessageBoxIcon.Information, Me)
                    Return False

                End If
            End If

            ' The files are produced in this fixed order, index file first. A failure returns
            ' False at once, leaving the earlier files written and transferred and the later ones
            ' absent.
            If Not CreatePIndexFile(pAddType,
                                pThridParty,
                                pBankDpExposure,
                                pEConDietSeg,
                                pNomRequest,
                                pNameSign,
                                cFileID) Then
                Return False
            End If

            If Not CreateBankFile(pBankDpExposure, cFileID) Then Return False

            If Not CreateSegmentFile(pEConDietSeg, cFileID) Then Return False

            If Not CreateDpFile(pBankDpExposure, cFileID) Then Return False

            If Not CreatePOAFile(pThridParty, cFileID) Then Return False

            If Not CreateCommodityFile(pEConDietSeg, cFileID) Then Return False

            ' The locals are released before success is reported.
            pAddType = Nothing
            pThridParty = Nothing
            pEConDietSeg = Nothing
            pBankDpExposure = Nothing
            pNomRequest = Nothing
            pNameSign = Nothing


            Return True
        Catch ex As Exception
            ' An exception anywhere is passed to CatchOperations without an owner form, and the
            ' function then returns the Boolean default, False.
            CatchOperations(ex, Nothing)

        End Try
    End Function
End Class
