' Loads one team-leader agent record from NORBENO_TEAMLEADERAGENTMAST into the form's editors and
' turns toolbar clicks into the form's own events. The form also handles those events, as
' subNewRecord does for NewRecord. subDataDisplay builds a query for one code, runs it through
' objLDconnection, shows any status text returned in cQuery, and copies the first row into the
' controls. Option Compare Text makes every string comparison here case-insensitive, including the
' toolbar item names, the "CC" status prefix and the "Y" flags.
Option Compare Text

Imports Oracle.ManagedDataAccess.Client
Imports Oracle.ManagedDataAccess.Types
Imports DevExpress.XtraBars
Imports DevExpress.XtraEditors
Imports DevExpress.XtraRichEdit
Imports DevExpress.Data.Filtering
Imports System.Text.RegularExpressions
Imports CCMService
Imports CCMService.Common


Partial Public Class frmidbiteamleaderagentmast
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Supplies LD_DataReader, the only way subDataDisplay reads from the database.
    ''' </summary>
    Dim objLDconnection As LDconnection
    Dim objcommFun As LDcommonFunctions

    ''' <summary>
    ''' Holds the form's record mode; subNewRecord sets it to "NEW".
    ''' </summary>
    Dim crecordssource As String

    ''' <summary>
    ''' These events are raised from the toolbar click handler, and the form subscribes to them
    ''' itself through Handles Me.&lt;Event&gt;.
    ''' </summary>
    Public Event NewRecord As NewRecordEventHandler
    Public Event DeleteRecord As DeleteRecordEventHandler
    Public Event SaveRecord As SaveRecordEventHandler
    Public Event FindRecord As FindRecordEventHandler
    Public Event RefreshData As RefreshDataEventHandler
    Public Event PrintRecord As PrintRecordEventHandler
    Public Event ExitForm As ExitFormEventHandler
    Public Event EditData As EditDataEventHandler
    Public Event CancelRecord As CancelRecordEventHandler

    ''' <summary>
    ''' Fills the editors from the record whose TEAMLEADERAGENTCODE equals the given code; when no
    ''' row matches, the controls keep what they already showed.
    ''' </summary>
    Private Sub subDataDisplay(ByVal cTeamleadercode As String)

        Dim drDatafield As OracleDataReader = Nothing
        Dim cSQLStr As String
        Dim cQuery As String
        Dim intLineNo As Integer
        Try
            cSQLStr = ""

            ' In VB, comparing a String to Nothing with = is also true for "", so an empty code
            ' exits the same way as a missing one.
            If cTeamleadercode = Nothing Then Exit Sub
            cQuery = ""
            cSQLStr = ""

            cSQLStr &= vbCrLf + "SELECT TEAMLEADERAGENTCODE,TEAMLEADERAGENTNAME,"
            cSQLStr &= vbCrLf + "REGIONCODE,IDBIREGIONNAME,"
            cSQLStr &= vbCrLf + "CITYCODE,IDBICITYNAME,"
            cSQLStr &= vbCrLf + "BRANCHCODE,IDBIBRANCHNAME,"
            cSQLStr &= vbCrLf + "IDBIAGENTCODE,IDBIAGENTNAME,"
            cSQLStr &= vbCrLf + "PANNUMBER,"
            cSQLStr &= vbCrLf + "ADDRESS1,"
            cSQLStr &= vbCrLf + "ADDRESS2,"
            cSQLStr &= vbCrLf + "ADDRESS3,"
            cSQLStr &= vbCrLf + "CITY,PINCODE,"
            cSQLStr &= vbCrLf + "STATE,COUNTRY,"
            cSQLStr &= vbCrLf + "PHONENUMBER,FAXNUMBER,"
            cSQLStr &= vbCrLf + "MOBILENUMBER,SENDSMS,"
            cSQLStr &= vbCrLf + "EMAILID,CONTACTPERSON,"
            cSQLStr &= vbCrLf + "BANKNAME,BRANCHNAME,"
            cSQLStr &= vbCrLf + "ACCOUNTNUMBER,"
            cSQLStr &= vbCrLf + "MICRCODE,"
            cSQLStr &= vbCrLf + "EMPLOYEE"
            cSQLStr &= vbCrLf + "FROM NORBENO_TEAMLEADERAGENTMAST"
            ' The code is trimmed and each single quote is doubled, so O'Brien becomes 'O''Brien'
            ' inside the SQL literal.
            cSQLStr = cSQLStr + vbCrLf + "WHERE TEAMLEADERAGENTCODE='" & cTeamleadercode.Trim.Replace("'", "''") & "'"

            ' For this one client id, a "--" comment holding a random number is appended, which
            ' leaves the rows unchanged. The plain query is logged, then the query is encrypted,
            ' and the encrypted form is logged and sent.
            If GstrNETWORKCLIENTID = "09699" Then
                GstrRANDOMNO = CStr(Rnd())
                cSQLStr = cSQLStr + "--" + GstrRANDOMNO
                CCMService.Common.Logger.WriteLog(LogCategory.Critical, "SQL Query: " & cSQLStr)
                cSQLStr = CCMService.Common.CommonCryptoEngine.EncryptSql(cSQLStr, "<SQL_CRYPTO_KEY>")
                CCMService.Common.Logger.WriteLog(LogCategory.Critical, "Encrypted SQL: " & cSQLStr)
            End If

            drDatafield = objLDconnection.LD_DataReader(cSQLStr, mstrOraDBCon, mstrOraDataSource, clogonid(0), cQuery, , GstrNETWORKCLIENTID)

            ' When the first two characters of cQuery are not "CC" (or "cc", under text
            ' comparison), the text after those two is shown. Loading still continues.
            If cQuery.Trim.Substring(0, 2) <> "CC" Then
                Dim Res As DialogResult = XtraMessageBox.Show(cQuery.Substring(2).Trim, "Message : " + Me.Text, MessageBoxButtons.OK)
            End If

            ' No matching row: the reader is closed here and the editors are left untouched.
            If drDatafield.HasRows = False Then
                drDatafield.Close()
                Exit Sub
            End If

            ' Only the first row is read, since the query filters on a single code.
            drDatafield.Read()

            ctxtTeamleaderagentcode.Text = Trim(drDatafield("TEAMLEADERAGENTCODE").ToString)
            ctxtTeamleaderagentname.Text = Trim(drDatafield("TEAMLEADERAGENTNAME").ToString)
            leRegionCode.Text = drDatafield("REGIONCODE").ToString
            ctxtNORBENORegionName.Text = Trim(drDatafield("IDBIREGIONNAME").ToString)
            leCityCode.Text = drDatafield("CITYCODE").ToString
            ctxtNORBENOCityName.Text = Trim(drDatafield("IDBICITYNAME").ToString)
            leBranchCode.Text = drDatafield("BRANCHCODE").ToString
            ctxtNORBENOBranchName.Text = drDatafield("IDBIBRANCHNAME").ToString
            leAgentCode.Text = drDatafield("IDBIAGENTCODE").ToString
            ctxtNORBENOAgentname.Text = Trim(drDatafield("IDBIAGENTNAME").ToString)
            ctxtPanNumber.Text = Trim(drDatafield("PANNUMBER").ToString)
            ctxtAddress1.Text = Trim(drDatafield("ADDRESS1").ToString)
            ctxtAddress2.Text = Trim(drDatafield("ADDRESS2").ToString)
            ctxtAddress3.Text = Trim(drDatafield("ADDRESS3").ToString)
            leCityMast.Text = Trim(drDatafield("CITY").ToString)
            ctxtPinCode.Text = Trim(drDatafield("PINCODE").ToString)
            leStateMast.Text = Trim(drDatafield("STATE").ToString)
            ctxtCountry.Text = Trim(drDatafield("COUNTRY").ToString)
            ctxtPhonenumber.Text = Trim(drDatafield("PHONENUMBER").ToString)
            ctxtFaxnumber.Text = Trim(drDatafield("FAXNUMBER").ToString)
            ctxtMobileNumber.Text = Trim(drDatafield("MOBILENUMBER").ToString)
            ' A SENDSMS value of "Y" checks the box. Under text comparison "y" does too; any other
            ' value, including a null column, leaves it unchecked.
            chkSendSMS.Checked = IIf(Trim(drDatafield("SENDSMS").ToString) = "Y", True, False)
            ctxtEmailID.Text = Trim(drDatafield("EMAILID").ToString)
            ctxtContactPerson.Text = Trim(drDatafield("CONTACTPERSON").ToString)
            ctxtBankName.Text = Trim(drDatafield("BANKNAME").ToString)
            ctxtBranchName.Text = Trim(drDatafield("BRANCHNAME").ToString)
            ctxtAccountNumber.Text = Trim(drDatafield("ACCOUNTNUMBER").ToString)
            ctxtMICRCode.Text = Trim(drDatafield("MICRCODE").ToString)
            chkEmployee.Checked = IIf(Trim(drDatafield("EMPLOYEE").ToString) = "Y", True, False)


            ' The Finally block closes the reader again only if it is still open, which covers
            ' exits through an exception.
            drDatafield.Close()

        Catch ex As Exception
            If Regex.IsMatch(ex.StackTrace, "line ") Then
                If Val(Regex.Match(ex.StackTrace, "line ").Index) > 0 Then
                    intLineNo = CInt(Val(ex.StackTrace.Substring(Regex.Match(ex.StackTrace, "line ").Index + 5)))
                End If
            End If
            Dim Res As DialogResult = XtraMessageBox.Show(Me, "Error:" + ex.Message + ": at " + System.Reflection.MethodBase.GetCurrentMethod().Name + ", line : " + CType(intLineNo, String), "Error")
        Finally
            If drDatafield IsNot Nothing AndAlso Not drDatafield.IsClosed Then drDatafield.Close()
        End Try
    End Sub
    ''' <summary>
    ''' Handles every item click on brMainMenu and picks the event by the item's Name; an item with
    ''' any other name does nothing.
    ''' </summary>
    Private Sub NewDataToolStripButton_Click(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles brMainMenu.ItemClick

        Dim intLineNo As Integer
        Try
            Select Case e.Item.Name
                Case "subNewRecord"
                    RaiseEvent NewRecord()

                Case "subDeleteRecord"
                    RaiseEvent DeleteRecord()

                Case "subSaveRecord"
                    RaiseEvent SaveRecord()

                Case "subFind"
                    RaiseEvent FindRecord()

                Case "subRefreshData"
                    RaiseEvent RefreshData()

                Case "subPrint"
                    RaiseEvent PrintRecord()

                Case "subExit"
                    RaiseEvent ExitForm()

                Case "subEditData"
                    RaiseEvent EditData()

                Case "subCancel"
                    RaiseEvent CancelRecord()

            End Select

        Catch ex As Exception
            If Regex.IsMatch(ex.StackTrace, "line ") Then
                If Val(Regex.Match(ex.StackTrace, "line ").Index) > 0 Then
                    intLineNo = CInt(Val(ex.StackTrace.Substring(Regex.Match(ex.StackTrace, "line ").Index + 5)))
                End If
            End If
            Dim Res As DialogResult = XtraMessageBox.Show(Me, "Error:" + ex.Message + ": at " + System.Reflection.MethodBase.GetCurrentMethod().Name + ", line : " + CType(intLineNo, String), "Error")
        Finally

        End Try
    End Sub


    ''' <summary>
    ''' Prepares the form for a new record: it clears the controls, marks the mode, enables editing,
    ''' and switches the toolbar to its NEW state.
    ''' </summary>
    Private Sub subNewRecord() Handles Me.NewRecord

        objcommFun.LD_ClearControls(Me)
        crecordssource = "NEW"
        objcommFun.LD_EnableChange(Me, True)
        ObjToolbar.LD_EnableDisableToolBar(brMainMenu, "NEW")

        ' This loop runs after the toolbar helper, so Find and Edit end up disabled whatever state
        ' that helper left them in.
        For Each MenuItem As Object In brMainMenu.Items
            If MenuItem.Name = "subFind" Or MenuItem.Name = "subEditData" Then
                MenuItem.Enabled = False
            End If
        Next

        ' LD_EnableChange has just enabled the editors, so these display-only name fields are
        ' switched off afterwards. subDataDisplay fills them from the IDBI*NAME columns.
        DNFillDisplay.Enabled = False
        ctxtNORBENORegionName.Enabled = False
        ctxtNORBENOCityName.Enabled = False
        ctxtNORBENOBranchName.Enabled = False
        ctxtNORBENOAgentname.Enabled = False
        ctxtTeamleaderagentname.Text = ""

        ' Focus goes to the code box so the key is typed first.
        ctxtTeamleaderagentcode.Focus()

    End Sub

End Class
