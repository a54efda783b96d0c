' Builds delimited text files of a client's bank and DP details from a BankDPExposureRequest,
' writes them under the local work folder and uploads them. Each method returns False when
' writing, uploading or any other step fails. f_isBankParaValid and f_isDpExpValid each fill a
' StringBuilder with one record per row, ending every field with strSeperator. Each stores its
' built file name in Bankstr or DpStr, and each sets its own field on currentObject when its list
' qualifies. Option Compare Text makes every = comparison of strings below ignore case.
Option Compare Text

Imports A
Imports System.Text

Partial Public Class FrmDalvezoPCR
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Gets a marker field set by each method when its list qualifies. It must be assigned before
    ''' either method runs; otherwise that assignment throws, and the Catch turns the result into
    ''' False.
    ''' </summary>
    Private currentObject As A.cb1b6eb4a1e8add4e271c09ed991ad8ce
    ''' <summary>
    ''' Set just before the bank file is written, so it keeps the file name even when the write or
    ''' the upload then fails.
    ''' </summary>
    Private Bankstr As String
    ''' <summary>
    ''' Set just before the DP file is written, the same way as Bankstr.
    ''' </summary>
    Private DpStr As String
    ''' <summary>
    ''' Ends every field, including the last field of each record before the record terminator; both
    ''' methods read it, so it must be set before they run.
    ''' </summary>
    Private strSeperator As String

    ''' <summary>
    ''' Returns True when BankDetail is Nothing, or when the file is written and uploaded. Return
    ''' Nothing in a Boolean function yields False, so every failure path below returns False.
    ''' </summary>
    Private Function f_isBankParaValid(ByVal obj2 As BankDPExposureRequest, ByVal strHeader As String) As Boolean
        Try
            If obj2.BankDetail Is Nothing = False Then

                Dim bankdld As New System.Text.StringBuilder

                ' Rows are written only when at least one account number's length differs from the
                ' configured length, and then every row is written. With a length of 16 and ACNo
                ' values of 16, 16 and 14 characters, all three rows go out. A row whose ACNo is
                ' Nothing throws here.
                If obj2.BankDetail.Where(Function(X) X.ACNo.Length <> Of_IntegerType(BankParameterLength2.ToString)).Select(Function(x) x).Count > 0 Then

                    ' Sets the bank marker to the same lookup value that the flag columns below
                    ' compare against.
                    currentObject.c766858cd3a370f825fd83ece4e72e5db = ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(2193)

                    ' Each record is a run of fields, each followed by strSeperator, closed by the
                    ' terminator appended at the end of the loop body.
                    For Each objbank As BankDetail In obj2.BankDetail
                        bankdld.Append(objbank.BankCode + strSeperator)
                        bankdld.Append(objbank.BankName + strSeperator)
                        bankdld.Append(objbank.ACNo + strSeperator)
                        ' The account-type column is written only when the trimmed, upper-cased
                        ' name matches the lookup value and the type matches one of three. In
                        ' every other case the record has one field fewer, so positions after ACNo
                        ' shift by one. An AcName of Nothing throws here.
                        If objbank.AcName.Trim.ToUpper = ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(2819154) Then
                            If objbank.ACType = ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(38015) Then
                                bankdld.Append(ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(1280219) + strSeperator)
                            ElseIf objbank.ACType = ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(1233532) Then

                                bankdld.Append(ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(1279793) + strSeperator)
                            ElseIf objbank.ACType = ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(1233544) Then
                                bankdld.Append(ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(1248416) + strSeperator)
                            End If
                        End If

                        bankdld.Append(objbank.BranchCode + strSeperator)
                        bankdld.Append(objbank.MicrCode + strSeperator)
                        bankdld.Append(objbank.RTGSName + strSeperator)
                        bankdld.Append(objbank.IFSCCode + strSeperator)
                        ' The row's default flag becomes one of two output values: the first when
                        ' it equals the marker value, the second for anything else.
                        If objbank.DefaultFlag = ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(2193) Then
                            bankdld.Append(ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(38015) + strSeperator)
                        Else
                            bankdld.Append(ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(38878) + strSeperator)

                        End If
                        ' These three flags come from the request, not the row, so every record
                        ' repeats the same three values.
                        If obj2.IsCancelChqLeaf = ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(2193) Then
                            bankdld.Append(ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(38015) + strSeperator)
                        Else
                            bankdld.Append(ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(38878) + strSeperator)
                        End If
                        If obj2.IsBankStatement = ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(2193) Then
                            bankdld.Append(ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(38015) + strSeperator)
                        Else
                            bankdld.Append(ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(38878) + strSeperator)
                        End If
                        If obj2.IsPassbook = ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(2193) Then
                            bankdld.Append(ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(38015) + strSeperator)
                        Else
                            bankdld.Append(ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(38878) + strSeperator)
                        End If
                        ' The firm number is the same on every record.
                        bankdld.Append(CurrentFirmNumber + strSeperator)
                        bankdld.Append(objbank.AcName + strSeperator)
                        bankdld.Append(ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(67339))
                    Next

                End If

                ' The DP bank rows, when the request has a DP bank list, are added before the export
                ' and upload below, which write the BankDetail rows with or without it.
                If obj2.BankDetailDp Is Nothing = False Then
                    ' Follows the same length rule and record layout as the bank list and appends
                    ' to the same builder, so one file holds both lists. The marker is set here
                    ' too, in case only this list has a mismatched length.
                    If obj2.BankDetailDp.Where(Function(X) X.ACNo.Length <> Of_IntegerType(BankParameterLength2.ToString)).Select(Function(x) x).Count > 0 Then
                        currentObject.c766858cd3a370f825fd83ece4e72e5db = ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(2193)
                        For Each objbank As BankDetailDp In obj2.BankDetailDp
                            bankdld.Append(objbank.BankCode + strSeperator)
                            bankdld.Append(objbank.BankName + strSeperator)
                            bankdld.Append(objbank.ACNo + strSeperator)
                            ' Four account types are mapped here; the output for the third differs
                            ' from the bank list's third, and the fourth has no counterpart there.
                            If objbank.AcName.Trim.ToUpper = ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(6211431) Then
                                If objbank.ACType = ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(1233785) Then
                                    bankdld.Append(ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(1280219) + strSeperator)
                                ElseIf objbank.ACType = ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(1260494) Then
                                    bankdld.Append(ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(1279793) + strSeperator)
                                ElseIf objbank.ACType = ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(1260520) Then
                                    bankdld.Append(ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(1279808) + strSeperator)
                                ElseIf objbank.ACType = ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(1260525) Then
                                    bankdld.Append(ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(1279827) + strSeperator)
                                End If
                            End If

                            bankdld.Append(objbank.BranchCode + strSeperator)
                            bankdld.Append(objbank.MicrCode + strSeperator)
                            bankdld.Append(objbank.RTGSName + strSeperator)
                            bankdld.Append(objbank.IFSCCode + strSeperator)
                            If objbank.DefaultFlag = ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(2193) Then
                                bankdld.Append(ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(38015) + strSeperator)
                            Else
                                bankdld.Append(ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(38878) + strSeperator)
                            End If
                            If obj2.IsCancelChqLeaf = ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(2193) Then
                                bankdld.Append(ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(38015) + strSeperator)
                            Else
                                bankdld.Append(ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(38878) + strSeperator)
                            End If
                            If obj2.IsBankStatement = ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(2193) Then
                                bankdld.Append(ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(38015) + strSeperator)
                            Else
                                bankdld.Append(ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(38878) + strSeperator)
                            End If
                            If obj2.IsPassbook = ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(2193) Then
                                bankdld.Append(ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(38015) + strSeperator)
                            Else
                                bankdld.Append(ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(38878) + strSeperator)
                            End If
                            bankdld.Append(CurrentFirmNumber + strSeperator)
                            bankdld.Append(objbank.AcName + strSeperator)
                            bankdld.Append(ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(67339))
                        Next
                    End If
                End If

                ' Adds one more separator and a line break. This runs even when neither list had a
                ' mismatch, and the file then holds only that line.
                bankdld.AppendLine(strSeperator)
                ' The file name is the header formatted into a lookup pattern plus a fixed suffix.
                ' The local path joins the work folder, a lookup string and that name.
                Bankstr = String.Format(ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(3431131), strHeader) + ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(1263243)
                Dim bankfcl As String = c7f04194d4a9fa2e68032f4981205acf0.LocalWorkFolder + ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(61106) + Bankstr
                ' WriteTextFile reporting failure makes the method return False before any upload
                ' is tried.
                If Not WriteTextFile(bankfcl, bankdld.ToString) Then Return Nothing
                ' The upload takes the folder and the bare name separately, matching the path the
                ' file was just written to. On failure, the wait form instance is switched off, a
                ' message is shown and False is returned.
                If c7f04194d4a9fa2e68032f4981205acf0.UploadFileToRemote(c7f04194d4a9fa2e68032f4981205acf0.LocalWorkFolder, Bankstr) = False Then
                    WaitForm.Instance(ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(1213146), Nothing) = False
                    c7f04194d4a9fa2e68032f4981205acf0.ShowMessageDialog(ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(3431160), Nothing, MessageBoxButtons.OK, MessageBoxIcon.Information, Me)
                    Return Nothing

                End If
            End If
            Return True
        Catch ex As Exception
            ' Any exception, such as a Nothing ACNo or AcName, or currentObject being Nothing, is
            ' reported against this form and turned into False.
            c7f04194d4a9fa2e68032f4981205acf0.ReportException(ex, Me)
            Return Nothing
        End Try
    End Function

    ''' <summary>
    ''' Unlike the bank method, the DP file is written and uploaded only when at least one DPDetail
    ''' row is selected. Otherwise the method returns True without writing anything.
    ''' </summary>
    Private Function f_isDpExpValid(ByVal obj2 As BankDPExposureRequest, ByVal strHeader As String) As Boolean
        Try
            If obj2.DPDetail Is Nothing = False Then

                Dim dpDet As New System.Text.StringBuilder

                ' One selected row is enough to write every DP row, selected or not.
                If obj2.DPDetail.Where(Function(X) X.Selection = True).Select(Function(x) x).Count > 0 Then

                    ' Sets the DP marker, a separate field from the bank marker.
                    currentObject.c021e346ce6732b789ee3c7055e29fcf8 = ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(2193)

                    For Each objDp In obj2.DPDetail
                        dpDet.Append(objDp.DpCode + strSeperator)
                        dpDet.Append(objDp.DpId + strSeperator)
                        ' IsDefaultFlag, DeleteFlag and DdpiFlag are written as stored. The three
                        ' request flags below are each mapped to one of two output values.
                        dpDet.Append(objDp.IsDefaultFlag + strSeperator)
                        ' Like the bank file's flags, these come from the request, so each record
                        ' repeats them.
                        If obj2.IsDpClientMaster = ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(2193) Then
                            dpDet.Append(ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(38015) + strSeperator)
                        Else
                            dpDet.Append(ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(38878) + strSeperator)
                        End If
                        If obj2.IsHoldingStat = ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(2193) Then
                            dpDet.Append(ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(38015) + strSeperator)
                        Else
                            dpDet.Append(ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(38878) + strSeperator)
                        End If
                        If obj2.IsTransState = ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(2193) Then
                            dpDet.Append(ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(38015) + strSeperator)
                        Else
                            dpDet.Append(ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(38878) + strSeperator)
                        End If
                        dpDet.Append(CurrentFirmNumber + strSeperator)
                        dpDet.Append(objDp.DeleteFlag + strSeperator)
                        dpDet.Append(objDp.DdpiFlag + strSeperator)
                        dpDet.Append(ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(67339))
                    Next
                    ' The closing separator and line break follow the last record, so the file
                    ' ends the same way as the bank file.
                    dpDet.AppendLine(strSeperator)
                    ' Uses the same naming and path scheme as the bank file but a different format
                    ' lookup, and the same fixed suffix.
                    DpStr = String.Format(ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(3431242), strHeader) + ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(1263243)
                    Dim dpfcl As String = c7f04194d4a9fa2e68032f4981205acf0.LocalWorkFolder + ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(61106) + DpStr
                    If Not WriteTextFile(dpfcl, dpDet.ToString) Then Return Nothing
                    ' The failure path matches the bank method's, except for the message shown.
                    If c7f04194d4a9fa2e68032f4981205acf0.UploadFileToRemote(c7f04194d4a9fa2e68032f4981205acf0.LocalWorkFolder, DpStr) = False Then
                        WaitForm.Instance(ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(1213146), Nothing) = False
                        c7f04194d4a9fa2e68032f4981205acf0.ShowMessageDialog(ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(6211444), Nothing, MessageBoxButtons.OK, MessageBoxIcon.Information, Me)
                        Return Nothing

                    End If
                End If
            End If
            Return True
        Catch ex As Exception
            ' Exceptions, including a Nothing DPDetail row or currentObject being Nothing, are
            ' reported against this form and turned into False.
            c7f04194d4a9fa2e68032f4981205acf0.ReportException(ex, Me)
            Return Nothing
        End Try
    End Function

End Class
