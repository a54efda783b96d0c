' Relabels the forty label-identifier captions on the CDSL details control for one firm. Every
' caption is first reset to its numbered default. Rows are then read from the firm's
' label-identifier table, and each row's MLabelValue is written onto the caption that its LabelId
' names. In lite mode the query is logged and encrypted before it runs. Option Compare Text makes
' the string comparisons here case-insensitive, so the input-type match accepts "date" as well as
' "DATE".
Option Compare Text

Imports DevExpress.XtraEditors
Imports Obnenia_Win_Tools
Imports System.Data.SqlClient
Imports Oracle.ManagedDataAccess.Client
Imports Oracle.ManagedDataAccess.Types
Imports System.Security.Cryptography
Imports GOauth
Imports CCMService.Common
Imports System.Web
Imports System.IO.Compression
Imports System.Drawing.Printing

Partial Public Class FrmClientMaster_New
    Inherits DevExpress.XtraEditors.XtraForm
    Implements IMenuDetails

    ''' <summary>
    ''' Form-level table that this routine sets to Nothing once the label pass finishes without an
    ''' exception; if the pass throws, the field keeps whatever it held.
    ''' </summary>
    Private dtLicenseDtls As DataTable

    ''' <summary>
    ''' Takes the firm number that filters the label rows. Any failure is logged and swallowed, so
    ''' the caller gets no error back, and captions already written stay as they are.
    ''' </summary>
    Public Sub ShowCDSLLabelidentifier(ByVal lcfirmnumber As String)
        Try
            Dim lcQuery As String = ""
            Dim lcErrMessage As String = ""
            Dim loDt As DataTable = Nothing
            ' Resetting all forty captions first means captions from an earlier firm do not carry
            ' over when the new firm defines fewer ids. An id with no row keeps its default text.
            loUsrCDSLDetails.lblLabelIdentifire1.Text = "Label Identifier 1"
            loUsrCDSLDetails.lblLabelIdentifire2.Text = "Label Identifier 2"
            loUsrCDSLDetails.lblLabelIdentifire3.Text = "Label Identifier 3"
            loUsrCDSLDetails.lblLabelIdentifire4.Text = "Label Identifier 4"
            loUsrCDSLDetails.lblLabelIdentifire5.Text = "Label Identifier 5"
            loUsrCDSLDetails.lblLabelIdentifire6.Text = "Label Identifier 6"
            loUsrCDSLDetails.lblLabelIdentifire7.Text = "Label Identifier 7"
            loUsrCDSLDetails.lblLabelIdentifire8.Text = "Label Identifier 8"
            loUsrCDSLDetails.lblLabelIdentifire9.Text = "Label Identifier 9"
            loUsrCDSLDetails.lblLabelIdentifire10.Text = "Label Identifier 10"
            loUsrCDSLDetails.lblLabelIdentifire11.Text = "Label Identifier 11"
            loUsrCDSLDetails.lblLabelIdentifire12.Text = "Label Identifier 12"
            loUsrCDSLDetails.lblLabelIdentifire13.Text = "Label Identifier 13"
            loUsrCDSLDetails.lblLabelIdentifire14.Text = "Label Identifier 14"
            loUsrCDSLDetails.lblLabelIdentifire15.Text = "Label Identifier 15"
            loUsrCDSLDetails.lblLabelIdentifire16.Text = "Label Identifier 16"
            loUsrCDSLDetails.lblLabelIdentifire17.Text = "Label Identifier 17"
            loUsrCDSLDetails.lblLabelIdentifire18.Text = "Label Identifier 18"
            loUsrCDSLDetails.lblLabelIdentifire19.Text = "Label Identifier 19"
            loUsrCDSLDetails.lblLabelIdentifire20.Text = "Label Identifier 20"
            loUsrCDSLDetails.lblLabelIdentifire21.Text = "Label Identifier 21"
            loUsrCDSLDetails.lblLabelIdentifire22.Text = "Label Identifier 22"
            loUsrCDSLDetails.lblLabelIdentifire23.Text = "Label Identifier 23"
            loUsrCDSLDetails.lblLabelIdentifire24.Text = "Label Identifier 24"
            loUsrCDSLDetails.lblLabelIdentifire25.Text = "Label Identifier 25"
            loUsrCDSLDetails.lblLabelIdentifire26.Text = "Label Identifier 26"
            loUsrCDSLDetails.lblLabelIdentifire27.Text = "Label Identifier 27"
            loUsrCDSLDetails.lblLabelIdentifire28.Text = "Label Identifier 28"
            loUsrCDSLDetails.lblLabelIdentifire29.Text = "Label Identifier 29"
            loUsrCDSLDetails.lblLabelIdentifire30.Text = "Label Identifier 30"
            loUsrCDSLDetails.lblLabelIdentifire31.Text = "Label Identifier 31"
            loUsrCDSLDetails.lblLabelIdentifire32.Text = "Label Identifier 32"
            loUsrCDSLDetails.lblLabelIdentifire33.Text = "Label Identifier 33"
            loUsrCDSLDetails.lblLabelIdentifire34.Text = "Label Identifier 34"
            loUsrCDSLDetails.lblLabelIdentifire35.Text = "Label Identifier 35"
            loUsrCDSLDetails.lblLabelIdentifire36.Text = "Label Identifier 36"
            loUsrCDSLDetails.lblLabelIdentifire37.Text = "Label Identifier 37"
            loUsrCDSLDetails.lblLabelIdentifire38.Text = "Label Identifier 38"
            loUsrCDSLDetails.lblLabelIdentifire39.Text = "Label Identifier 39"
            loUsrCDSLDetails.lblLabelIdentifire40.Text = "Label Identifier 40"

            lcQuery = String.Empty
            ' The quoted aliases give the column names that the loop reads back: LabelId,
            ' MLabelValue and Inputs.
            lcQuery &= "Select id as ""LabelId"", Label_Value as ""LabelValue"", MLabel_Value as ""MLabelValue"", Input_Type as ""Inputs"", Mandatory "
            ' Single quotes in the firm number are doubled so they stay inside the SQL string
            ' literal. For example, A'1 becomes A''1.
            lcQuery &= "from zensatro.pms_client_label_identifier1 where firm_no='" & Replace(lcfirmnumber, "'", "''") & "'"
            ' Lite mode appends the Rnd value as text right after the closing quote and keeps that
            ' value in the global gcRandomNo. The log line is written before encryption, so it
            ' holds the readable query.
            If gnCCMLite = 1 Then
                gcRandomNo = CStr(Rnd())
                lcQuery &= "" & gcRandomNo
                Logger.WriteLog(LogCategory.OperationalInfo, "CDSL ShowCDSLLabelidentifier: lcQuery" & lcQuery)
                ' From here on, the query text is ciphertext from CommonCryptoEngine.EncryptSql.
                ' The same gnCCMLite flag is passed to GetDataTable so it knows which form it is
                ' receiving.
                lcQuery = CommonCryptoEngine.EncryptSql(lcQuery, "<CCM_LITE_KEY>")
            End If

            ' The error text is returned through lcErrMessage. If this call returns Nothing, the
            ' Rows access below throws, and the Catch logs the exception instead of relabeling
            ' anything.
            loDt = goDA.GetDataTable(lcQuery, gcCRMSHARE, gcCRMSHAREPwd, gnCommandTimeOut(0), lcErrMessage, gnCCMLite)

            If loDt.Rows.Count > 0 Then
                ' Last row index, so the loop runs once per returned row. When no rows come back,
                ' the loop is skipped and every caption keeps its default.
                Dim k1 As Integer = loDt.Rows.Count - 1
                For i = 0 To k1
                    ' Val reads the leading numeric part, and CInt rounds it. "7" gives 7, while
                    ' "2.6" gives 3. For "2.6", the check below then compares "2.6" with 3, finds
                    ' them unequal, and skips the row.
                    Dim j As Integer = CInt(Val(loDt.Rows(i)("LabelId").ToString()))
                    ' Each row is applied to the caption its own LabelId names, so row order and
                    ' gaps in the ids do not matter: for ids 1, 2, 4, caption 3 keeps its default.
                    ' A LabelId that is not numeric makes this comparison throw, which ends the
                    ' whole loop.
                    If loDt.Rows(i)("LabelId").ToString = j Then
                        Dim lcmlabel As String = loDt.Rows(i)("MLabelValue").ToString()
                        ' Builds a name from the id, such as "txtlabel5". The input-type match
                        ' below may replace it.
                        Dim nxtCtrlname As String = "txtlabel" & CStr(j) & ""
                        ' Only ids 1 through 40 have a caption. Any other id matches no case, so
                        ' no label changes, though the input-type step still runs for that row.
                        ' Every caption gets the same "Label1 : " prefix whatever the id.
                        Select Case j
                            Case 1
                                ' PadRight only lengthens the text. "PAN" becomes "PAN" followed
                                ' by 17 spaces, while a value of 20 or more characters is kept
                                ' whole and not cut.
                                loUsrCDSLDetails.lblLabelIdentifire1.Text = "Label1 : " & loDt.Rows(i)("MLabelValue").ToString.PadRight(20)
                            Case 2
                                loUsrCDSLDetails.lblLabelIdentifire2.Text = "Label1 : " & loDt.Rows(i)("MLabelValue").ToString.PadRight(20)
                            Case 3
                                loUsrCDSLDetails.lblLabelIdentifire3.Text = "Label1 : " & loDt.Rows(i)("MLabelValue").ToString.PadRight(20)
                            Case 4
                                loUsrCDSLDetails.lblLabelIdentifire4.Text = "Label1 : " & loDt.Rows(i)("MLabelValue").ToString.PadRight(20)
                            Case 5
                                loUsrCDSLDetails.lblLabelIdentifire5.Text = "Label1 : " & loDt.Rows(i)("MLabelValue").ToString.PadRight(20)
                            Case 6
                                loUsrCDSLDetails.lblLabelIdentifire6.Text = "Label1 : " & loDt.Rows(i)("MLabelValue").ToString.PadRight(20)
                            Case 7
                                loUsrCDSLDetails.lblLabelIdentifire7.Text = "Label1 : " & loDt.Rows(i)("MLabelValue").ToString.PadRight(20)
                            Case 8
                                loUsrCDSLDetails.lblLabelIdentifire8.Text = "Label1 : " & loDt.Rows(i)("MLabelValue").ToString.PadRight(20)
                            Case 9
                                loUsrCDSLDetails.lblLabelIdentifire9.Text = "Label1 : " & loDt.Rows(i)("MLabelValue").ToString.PadRight(20)
                            Case 10
                                loUsrCDSLDetails.lblLabelIdentifire10.Text = "Label1 : " & loDt.Rows(i)("MLabelValue").ToString.PadRight(20)
                            Case 11
                                loUsrCDSLDetails.lblLabelIdentifire11.Text = "Label1 : " & loDt.Rows(i)("MLabelValue").ToString.PadRight(20)
                            Case 12
                                loUsrCDSLDetails.lblLabelIdentifire12.Text = "Label1 : " & loDt.Rows(i)("MLabelValue").ToString.PadRight(20)
                            Case 13
                                loUsrCDSLDetails.lblLabelIdentifire13.Text = "Label1 : " & loDt.Rows(i)("MLabelValue").ToString.PadRight(20)
                            Case 14
                                loUsrCDSLDetails.lblLabelIdentifire14.Text = "Label1 : " & loDt.Rows(i)("MLabelValue").ToString.PadRight(20)
                            Case 15
                                loUsrCDSLDetails.lblLabelIdentifire15.Text = "Label1 : " & loDt.Rows(i)("MLabelValue").ToString.PadRight(20)
                            Case 16
                                loUsrCDSLDetails.lblLabelIdentifire16.Text = "Label1 : " & loDt.Rows(i)("MLabelValue").ToString.PadRight(20)
                            Case 17
                                loUsrCDSLDetails.lblLabelIdentifire17.Text = "Label1 : " & loDt.Rows(i)("MLabelValue").ToString.PadRight(20)
                            Case 18
                                loUsrCDSLDetails.lblLabelIdentifire18.Text = "Label1 : " & loDt.Rows(i)("MLabelValue").ToString.PadRight(20)
                            Case 19
                                loUsrCDSLDetails.lblLabelIdentifire19.Text = "Label1 : " & loDt.Rows(i)("MLabelValue").ToString.PadRight(20)
                            Case 20
                                loUsrCDSLDetails.lblLabelIdentifire20.Text = "Label1 : " & loDt.Rows(i)("MLabelValue").ToString.PadRight(20)
                            Case 21
                                loUsrCDSLDetails.lblLabelIdentifire21.Text = "Label1 : " & loDt.Rows(i)("MLabelValue").ToString.PadRight(20)
                            Case 22
                                loUsrCDSLDetails.lblLabelIdentifire22.Text = "Label1 : " & loDt.Rows(i)("MLabelValue").ToString.PadRight(20)
                            Case 23
                                loUsrCDSLDetails.lblLabelIdentifire23.Text = "Label1 : " & loDt.Rows(i)("MLabelValue").ToString.PadRight(20)
                            Case 24
                                loUsrCDSLDetails.lblLabelIdentifire24.Text = "Label1 : " & loDt.Rows(i)("MLabelValue").ToString.PadRight(20)
                            Case 25
                                loUsrCDSLDetails.lblLabelIdentifire25.Text = "Label1 : " & loDt.Rows(i)("MLabelValue").ToString.PadRight(20)
                            Case 26
                                loUsrCDSLDetails.lblLabelIdentifire26.Text = "Label1 : " & loDt.Rows(i)("MLabelValue").ToString.PadRight(20)
                            Case 27
                                loUsrCDSLDetails.lblLabelIdentifire27.Text = "Label1 : " & loDt.Rows(i)("MLabelValue").ToString.PadRight(20)
                            Case 28
                                loUsrCDSLDetails.lblLabelIdentifire28.Text = "Label1 : " & loDt.Rows(i)("MLabelValue").ToString.PadRight(20)
                            Case 29
                                loUsrCDSLDetails.lblLabelIdentifire29.Text = "Label1 : " & loDt.Rows(i)("MLabelValue").ToString.PadRight(20)
                            Case 30
                                loUsrCDSLDetails.lblLabelIdentifire30.Text = "Label1 : " & loDt.Rows(i)("MLabelValue").ToString.PadRight(20)
                            Case 31
                                loUsrCDSLDetails.lblLabelIdentifire31.Text = "Label1 : " & loDt.Rows(i)("MLabelValue").ToString.PadRight(20)
                            Case 32
                                loUsrCDSLDetails.lblLabelIdentifire32.Text = "Label1 : " & loDt.Rows(i)("MLabelValue").ToString.PadRight(20)
                            Case 33
                                loUsrCDSLDetails.lblLabelIdentifire33.Text = "Label1 : " & loDt.Rows(i)("MLabelValue").ToString.PadRight(20)
                            Case 34
                                loUsrCDSLDetails.lblLabelIdentifire34.Text = "Label1 : " & loDt.Rows(i)("MLabelValue").ToString.PadRight(20)
                            Case 35
                                loUsrCDSLDetails.lblLabelIdentifire35.Text = "Label1 : " & loDt.Rows(i)("MLabelValue").ToString.PadRight(20)
                            Case 36
                                loUsrCDSLDetails.lblLabelIdentifire36.Text = "Label1 : " & loDt.Rows(i)("MLabelValue").ToString.PadRight(20)
                            Case 37
                                loUsrCDSLDetails.lblLabelIdentifire37.Text = "Label1 : " & loDt.Rows(i)("MLabelValue").ToString.PadRight(20)
                            Case 38
                                loUsrCDSLDetails.lblLabelIdentifire38.Text = "Label1 : " & loDt.Rows(i)("MLabelValue").ToString.PadRight(20)
                            Case 39
                                loUsrCDSLDetails.lblLabelIdentifire39.Text = "Label1 : " & loDt.Rows(i)("MLabelValue").ToString.PadRight(20)
                            Case 40
                                loUsrCDSLDetails.lblLabelIdentifire40.Text = "Label1 : " & loDt.Rows(i)("MLabelValue").ToString.PadRight(20)
                        End Select
                        ' Trimming lets values with stray spaces still match. Because of Option
                        ' Compare Text, "Number" matches "NUMBER" as well.
                        Dim input As String = loDt.Rows(i)("Inputs").ToString.Trim()
                        Select Case input
                            ' The three known types map to the codes 0, 1 and 2. Any other type,
                            ' or an empty one, leaves the "txtlabelN" name unchanged.
                            Case "DATE"
                                nxtCtrlname = CStr(0)
                            Case "VARCHAR2"
                                nxtCtrlname = CStr(1)
                            Case "NUMBER"
                                nxtCtrlname = CStr(2)
                        End Select
                    End If
                Next
                ' The table is disposed only on this path, after its last row has been applied.
                loDt.Dispose()
            End If
            ' Reached only when nothing above threw.
            dtLicenseDtls = Nothing
        Catch ex As Exception
            ' Every exception lands here, including the cast failure on a non-numeric LabelId.
            ' Rows after the failing one are not applied, and the field reset above is skipped.
            WriteErrorLog(ex, Nothing)
        End Try

    End Sub

End Class
