' Sets up mandatory-field rules on the form's detail user controls, checks grid rows for
' overlapping brokerage validity, runs a server-side check on a data value, and builds an
' identifier for file attachments. Searchbrok and checkemailidinld both share the cprevcode field
' and do nothing while it is empty. Option Compare Text makes every string "=" comparison and
' Select Case match here case-insensitive. No method rethrows: errors are logged, shown to the
' user, or returned as False.
Option Compare Text

Imports DevExpress.XtraBars
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraCharts
Imports DevExpress.XtraPrinting

Imports System.Data.OleDb
Imports DevExpress.XtraGrid.Views.Base


Imports System.IO


Partial Public Class FrmClientMaster_New
    Inherits DevExpress.XtraEditors.XtraForm
    Implements IMenuDetails

    ''' <summary>
    ''' An empty value makes Searchbrok return False and makes checkemailidinld skip its check.
    ''' </summary>
    Friend cprevcode As String
    ''' <summary>
    ''' When this equals gcForce_id, checkemailidinld returns before building its query.
    ''' </summary>
    Friend c_uid As String

#Region "Mandatory fields"
    Public Sub Resetmandatory(ByVal usrcontrolname As String, ByRef lccontrol As Object)

        Try
            'select case control name
            Select Case usrcontrolname.Trim
                ' Only the general-info control can have a rule removed, and any other name is
                ' silently ignored, so a rule set on the CDSL or NSDL tab stays in place.
                Case "tcGenInfo", "General Info"
                    loUsrGenInfo.DxValidationProvider1.SetValidationRule(lccontrol, Nothing)
            End Select
        Catch ex As Exception
            LogError(ex, Nothing)
        End Try
    End Sub
    Public Sub Setmandatory(ByVal usrcontrolname As String, ByRef lccontrol As Object)

        Try
            'Make validation rule
            Dim ConditionValRule As New DevExpress.XtraEditors.DXErrorProvider.ConditionValidationRule
            ' IsNotBlank fails on empty input, so the control shows the error text until a value
            ' is entered.
            ConditionValRule.ConditionOperator = DevExpress.XtraEditors.DXErrorProvider.ConditionOperator.IsNotBlank
            ConditionValRule.ErrorText = "This value is required"
            'select case control name
            Select Case usrcontrolname.Trim
                Case "tcGenInfo", "General Info"
                    loUsrGenInfo.DxValidationProvider1.SetValidationRule(lccontrol, ConditionValRule)
                Case "CDSLTab"
                    loUsrCDSLDetails.DxValidationProvider1.SetValidationRule(lccontrol, ConditionValRule)
                Case "NSDLTab"
                    loUsrNSDLDetails.DxValidationProvider1.SetValidationRule(lccontrol, ConditionValRule)
            End Select
        Catch ex As Exception
            LogError(ex, Nothing)
        End Try
    End Sub
   
    ''' <summary>
    ''' Returns True on a clash. If ldvalidupto has the open-ended literal value, it scans every
    ''' row. Otherwise it scans only rows above lncurrentrow that have the same broker code in
    ''' column lcbrokfield.
    ''' </summary>
    Public Function Searchbrok(ByRef lcexch As String, ByRef lcBooktype As String, ByRef logrid As GridView, ByVal lncurrentrow As Integer, ByRef ldvalidupto As Date, ByVal lnprod As Integer, ByVal lcbrokcode As String, ByVal lcbrokfield As String) As Boolean
        Searchbrok = False
        If cprevcode = "" Then Exit Function
        Dim i As Integer = 0
        If Format(ldvalidupto, "dd/MM/yyyy") = "31/12/9998" Then
            ' This branch keeps looping after a match, but it never resets the result, so any one
            ' matching open-ended row gives True.
            For i = 0 To logrid.RowCount - 1
                If logrid.GetRowCellValue(i, "exchange") = lcexch Then
                    If logrid.GetRowCellValue(i, "booktype") = lcBooktype Then
                        If logrid.GetRowCellValue(i, "product") = lnprod Then
                            If logrid.GetRowCellValue(i, "validupto") = "31/12/9998" Then
                                Searchbrok = True
                            End If
                        End If
                    End If
                End If
            Next
        Else
            For i = 0 To logrid.RowCount - 1
                ' The loop runs over all rows, but only rows above the edited row count. The
                ' edited row is never compared against itself.
                If i < lncurrentrow Then
                    If logrid.GetRowCellValue(i, "exchange") = lcexch Then
                        If logrid.GetRowCellValue(i, "booktype") = lcBooktype Then
                            If logrid.GetRowCellValue(i, "product") = lnprod Then
                                If logrid.GetRowCellValue(i, lcbrokfield) = lcbrokcode Then
                                    ' Reset for each matching earlier row; the first conflict
                                    ' found ends the search with True.
                                    Searchbrok = False   'WHEN UPTO DT MATCHES IGNORE OTHERWISE MAKE IT FALSE
                                    ' An earlier row clashes when its validupto is on or after the
                                    ' new date. For example, an earlier row valid to month 6
                                    ' blocks a new end date in month 3, while an earlier row
                                    ' ending in month 2 does not.
                                    If CDate(Format(logrid.GetRowCellValue(i, "validupto"), "dd/MM/yyyy")) = ldvalidupto Or CDate(Format(logrid.GetRowCellValue(i, "validupto"), "dd/MM/yyyy")) > ldvalidupto Then
                                        XtraMessageBox.Show("Can not add since validity period is defined for this exchange/segment defined earlier", "CCM")
                                        Searchbrok = True
                                        Exit Function
                                    End If
                                End If
                            End If
                        End If
                    End If
                End If
            Next
        End If
    End Function

    Public Sub checkemailidinld(ByRef lcdata As String, ByRef lcoption As String, ByRef lcFirmname As String)

        Dim strQry1 As String                    'SQL SELECT STATEMENT
        Dim lclcact As String = ""

        If cprevcode = "" Then Exit Sub

        'getting activecode either from tcbasic or tcdmatdetails
        If loUsrLDDetails.ctxtldowncode.Text.Trim = "" Then
            ' The LD own code takes priority when it is filled. Otherwise the client code is sent
            ' as the active code.
            lclcact = ctxtClientCode.Text.Trim
        Else
            lclcact = loUsrLDDetails.ctxtldowncode.Text.Trim
        End If

        If OraDB_conn(16) <> "1" Then

            Dim lcEvent As String = ""
            Dim lcOrdTitl As New ArrayList

            If c_uid = gcForce_id Then
                Exit Sub
            End If
            Try
                lcOrdTitl.Add("COMPCODE")
                ' Each entry is a condition fragment whose closing quote is left for
                ' getErrLogMsgList to add. The firm name and the data have their single quotes
                ' doubled so they stay inside the literal.
                lcOrdTitl.Add("l_acttype = '" + cprevcode)
                lcOrdTitl.Add("FIELDOPTION = '" + lcoption)
                lcOrdTitl.Add("userchoice = '" + Replace(lcFirmname, "'", "''"))
                lcOrdTitl.Add("l_data = '" + Replace(lcdata, "'", "''"))
                lcOrdTitl.Add("Activecode = '" + lclcact)
                lcOrdTitl.Add("Flag = '" + "A" + "'")
                lcOrdTitl.Add("DisplayAlertLvlTo = " & 0)
                'get the message from common function
                Dim lcMsg As String = getErrLogMsgList("Update", lcOrdTitl, gcLoginUser, gcCompanyName, gaFinYear(0), 1)
                'check the message contains E* or E7* or W* or W7*
                If lcMsg.Substring(0, 2) <> "S*" Then
                    Dim result1 As DialogResult = XtraMessageBox.Show(lcMsg.Substring(2), "Following messages found in " & Me.Text, MessageBoxButtons.OK)
                    Exit Sub
                Else
                    lcOrdTitl.Clear()
                End If
            Catch ex As Exception
                LogError(ex, Nothing)
            End Try

        End If                          'CHECK DB CONN
    End Sub
#End Region

    ''' <summary>
    ''' With no As clause this returns Object. It gives False when the account type or client code
    ''' is blank, otherwise their trimmed concatenation, for example "NSE" and "C001" give
    ''' "NSEC001". Callers must check for False before using the value as a string.
    ''' </summary>
    Public Function FileUid()
        'To Get file unique id while attachinng file
        Dim exchangeSegment, clientcode As String
        exchangeSegment = String.Empty
        clientcode = String.Empty
        If leAcType.EditValue Is Nothing Then
            exchangeSegment = String.Empty
            Return False
        Else
            exchangeSegment = leAcType.EditValue.ToString.Trim()
            If Me.ctxtClientCode.Text.Trim.Equals(String.Empty) Then
                Return False
            Else
                clientcode = Me.ctxtClientCode.Text.ToString.Trim
            End If
            Return exchangeSegment + clientcode
        End If
    End Function

End Class
