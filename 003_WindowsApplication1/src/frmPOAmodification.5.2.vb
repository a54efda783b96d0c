' Lets a user bring up one client's record and view its CDSL power-of-attorney details.
' FillDNFillDisplay loads client codes into moDataTable and binds them to the DNFillDisplay
' navigator, and navigator clicks read that same table, so it must be filled first. Both a
' navigator click and leaving the client-code box call showClientDetails. That method fills the
' client controls and the mn/mc fields, then passes the client number to ShowCDSLRecord, which
' fills the POA boxes and hands off to the grid and signature loaders. Option Compare Text makes
' every string comparison here case-insensitive, including the button-type and menu-name matches.
Option Compare Text

Imports DevExpress.XtraEditors

Partial Public Class frmPOAmodification
    Inherits DevExpress.XtraEditors.XtraForm
    Implements IMenuDetails

    Private Sub FillDNFillDisplay()
        Try
            Dim lcErrStr As String = ""
            Dim lcStr As String = ""
            ' Only the client code in column 0 is used later, by the navigator handler, to reload
            ' a client through showClientDetails.
            lcStr = lcStr + " select tblclmast.cclientcode,tblclmast.ncommonclientnumber"
            lcStr = lcStr + " from tblclmast where 1=1 "
            If gLoginType = LoginType.Branch Then
                lcStr += Branchfilter("TBLCLMAST.Ccommonbranchcode", "CCOMMONBRANCHCODE")
            End If
            ' Oracle applies rownum in the WHERE step, before ORDER BY, so the table holds at most
            ' one row: whichever row is met first, not the lowest code.
            lcStr += " and rownum=1 "
            lcStr = lcStr + " order by tblclmast.cclientcode "

            moDataTable = LD_DataTable(lcStr, gcUserId, gcUserPass, gcDataString(0), lcErrStr)

            ' Unless the returned error string begins with "99", the text after those two
            ' characters is shown to the user and nothing is bound.
            If lcErrStr.Trim.Substring(0, 2) <> "99" Then
                XtraMessageBox.Show(lcErrStr.Trim.Substring(2), "ZENSATRO - " & Me.Text, MessageBoxButtons.OK)
                Exit Sub
            End If

            If moDataTable Is Nothing = False Then
                If moDataTable.Rows.Count > 0 Then
                    ' An empty result leaves the navigator's previous data source in place.
                    DNFillDisplay.DataSource = moDataTable.DefaultView
                End If
            End If
        Catch ex As Exception
            Call CatchOperations(ex, Me)
        End Try
    End Sub
    Private Sub DNFillDisplay_ButtonClick(sender As Object, e As DevExpress.XtraEditors.NavigatorButtonClickEventArgs) Handles DNFillDisplay.ButtonClick
        Try
            ' Buttons other than the four named ones keep the current position, so they just
            ' reload the current row. For example, Prev at position 0 gives -1 and Next on the
            ' last row gives Rows.Count, and the range check below skips both.
            Dim flast As Integer = DNFillDisplay.Position
            Select Case e.Button.ButtonType.ToString
                Case "First"
                    flast = 0
                Case "Last"
                    flast = moDataTable.Rows.Count - 1
                Case "Next"
                    flast = flast + 1
                Case "Prev"
                    flast = flast - 1
            End Select
            If flast >= 0 And flast <= moDataTable.Rows.Count - 1 Then
                ' Controls are cleared before the reload, so a code that matches no row leaves the
                ' form blank rather than showing the previous client.
                moLdcommFunc.LD_ClearControls(Me)
                Call showClientDetails(moDataTable.Rows(flast).Item(0).ToString)
            End If
        Catch ex As Exception
            Call CatchOperations(ex, Me)
        End Try
    End Sub
    Private Sub brMainMenu_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles brMainMenu.ItemClick
        Try
            ' Each recognised item name is forwarded as a form event. The comparison ignores case,
            ' and unmatched names do nothing.
            If e.Item.Name = "Edit" Then
                RaiseEvent frmEdit()
            ElseIf e.Item.Name = "Save" Then
                RaiseEvent frmSave()
            ElseIf e.Item.Name = "Refresh" Then
                RaiseEvent frmRefresh()
            ElseIf e.Item.Name = "Browse" Then
                RaiseEvent frmBrowse()
            ElseIf e.Item.Name = "Exit" Then
                RaiseEvent frmExit()
            ElseIf e.Item.Name = "Find" Then
                RaiseEvent frmFind()
            End If
        Catch ex As Exception
            Call CatchOperations(ex, Me)
        End Try
    End Sub

    Private Sub showClientDetails(lcClientcode As String)
        Dim lcStr As String = ""
        Dim lcErrstr As String = ""
        Dim ltcheck As New DataTable
        Try

            lcStr = ""

            ' The two SELECTs joined by UNION ALL must keep the same column list and order. The
            ' first covers account types 3, 5 and 7 and takes the firm number from the cheque
            ' table by an inner join. The second covers types 2, 4 and 6 and returns a blank firm
            ' number.
            lcStr += " SELECT TBLCLMAST.ncommonclientnumber,TBLCLMAST.CClientcode ,tblclmast.cclientname,"
            lcStr += " tblclmast.naccounttype,tblclmast.daccountopendon,tblclmast.cformstatus,tblclmast.cclientstatus,tblldclchqprdet.cfirmnumber , "
            lcStr += " TBLLDCLDETAILS.COWNCODE AS ""LD Client Code"" , tblcdslcldetails.cclientboid AS ""CdslClientBoDpid"" , tblnsdlcldetails.cclientboid AS ""NsdlClientBoDpid"" "
            lcStr += " FROM TBLCLMAST  ,tblldclchqprdet  ,TBLLDCLDETAILS ,tblcdslcldetails , tblnsdlcldetails  "
            ' The (+) markers are Oracle outer joins, so a client with no LD, CDSL or NSDL detail
            ' row is still returned, with nulls in those columns.
            lcStr += " where TBLCLMAST.NCOMMONCLIENTNUMBER = TBLLDCLDETAILS.NCOMMONCLIENTNUMBER (+) "
            lcStr += " and  TBLCLMAST.NCOMMONCLIENTNUMBER = tblcdslcldetails.NCOMMONCLIENTNUMBER (+) "
            lcStr += " and  TBLCLMAST.NCOMMONCLIENTNUMBER = tblnsdlcldetails.NCOMMONCLIENTNUMBER (+) "
            ' Single quotes in the code are doubled so the value stays inside the SQL string
            ' literal, for example O'NEIL becomes O''NEIL.
            lcStr += " and TBLCLMAST.cclientcode =  '" & Replace(lcClientcode, "'", "''") & "' "
            lcStr += " and TBLCLMAST.ncommonclientnumber=tblldclchqprdet.ncommonclientnumber"
            lcStr += " and TBLCLMAST.naccounttype in (3,5,7)"
            lcStr += " and TBLCLMAST.cclientstatus = 'T'"
            If gLoginType = LoginType.Branch Then
                ' The branch filter is appended separately to each half of the union, because each
                ' half has its own WHERE clause.
                lcStr += Branchfilter("TBLCLMAST.Ccommonbranchcode", "CCOMMONBRANCHCODE")
            End If
            lcStr += " Union All  Select TBLCLMAST.ncommonclientnumber,TBLCLMAST.CClientcode ,tblclmast.cclientname,"
            lcStr += " tblclmast.naccounttype,tblclmast.daccountopendon,tblclmast.cformstatus,tblclmast.cclientstatus,' ' as cfirmnumber , "
            lcStr += " TBLLDCLDETAILS.COWNCODE AS ""LD Client Code"" , tblcdslcldetails.cclientboid AS ""CdslClientBoDpid"" , tblnsdlcldetails.cclientboid AS ""NsdlClientBoDpid"" "
            lcStr += " FROM TBLCLMAST,TBLLDCLDETAILS ,tblcdslcldetails , tblnsdlcldetails "
            lcStr += " where TBLCLMAST.NCOMMONCLIENTNUMBER = TBLLDCLDETAILS.NCOMMONCLIENTNUMBER (+) "
            lcStr += " and  TBLCLMAST.NCOMMONCLIENTNUMBER = tblcdslcldetails.NCOMMONCLIENTNUMBER (+) "
            lcStr += " and  TBLCLMAST.NCOMMONCLIENTNUMBER = tblnsdlcldetails.NCOMMONCLIENTNUMBER (+) "
            lcStr += " and TBLCLMAST.cclientcode =  '" & Replace(lcClientcode, "'", "''") & "' "
            lcStr += " and TBLCLMAST.naccounttype in (2,4,6)"
            lcStr += " and TBLCLMAST.cclientstatus = 'T'"
            If gLoginType = LoginType.Branch Then
                lcStr += Branchfilter("TBLCLMAST.Ccommonbranchcode", "CCOMMONBRANCHCODE")
            End If

            ltcheck = LD_DataTable(lcStr, gcUserId, gcUserPass, gcDataString(0), lcErrstr)

            ' Only the first row is read. The error string is not examined here, so a failed query
            ' and a missing client look the same, and in both cases the form is left as it was.
            If ltcheck.Rows.Count > 0 Then
                mcclientcode = lcClientcode
                mncomclnumber = ltcheck.Rows(0)("ncommonclientnumber").ToString
                mnaccounttype = ltcheck.Rows(0)("naccounttype")
                mcfirmcode = ltcheck.Rows(0)("cfirmnumber").ToString.Trim
                barStaticItemfrmInwardDate.Caption = ltcheck.Rows(0)("DACCOUNTOPENDON")
                mcformstatus = ltcheck.Rows(0)("cformstatus").ToString.Trim
                mcclientstatus = ltcheck.Rows(0)("cclientstatus").ToString.Trim
                Me.ctxtclientcode.Text = ltcheck.Rows(0)("CClientcode").ToString
                Me.ctxtClientName.Text = ltcheck.Rows(0)("cclientname").ToString
                ' leAcType's value member is NACCOUNTTYPE, so this selects the matching
                ' description from the lookup built in leAcType_HandleCreated.
                Me.leAcType.EditValue = ltcheck.Rows(0)("naccounttype")
                Me.ctxtclientcode.Enabled = False
                Me.ctxtClientName.Enabled = False
                Me.leAcType.Enabled = False

                ctxtLdCode.Text = Trim(ltcheck.Rows(0)("LD Client Code").ToString)
                ctxtCdslBoId.Text = Trim(ltcheck.Rows(0)("CdslClientBoDpid").ToString)
                ctxtNsdlBoId.Text = Trim(ltcheck.Rows(0)("NsdlClientBoDpid").ToString)
                ' Both query halves require status 'T', so in practice the Transmitted caption is
                ' the one that gets set.
                If mcclientstatus = "A" Then
                    stbarstatus.Caption = "Active"
                ElseIf mcclientstatus = "V" Then
                    stbarstatus.Caption = "Verified"
                ElseIf mcclientstatus = "T" Then
                    stbarstatus.Caption = "Transmitted"
                End If
                ' mncomclnumber was just taken from the row, so the CDSL lookup uses the client
                ' number the database returned.
                ShowCDSLRecord(mncomclnumber)

            End If
        Catch ex As Exception
            Call CatchOperations(ex, Me)
        End Try
    End Sub

    Private Sub frmPOAmodification_SizeChanged(sender As Object, e As System.EventArgs) Handles Me.SizeChanged
        Try
            ' When maximised, the menu form's logo and motto controls are sent behind other
            ' controls. The minimised and normal branch changes nothing.
            If Me.WindowState = FormWindowState.Maximized Then
                With frmMenu
                    .PicApexLogo.SendToBack()
                    .PnlCntrApexlogo.SendToBack()
                    .lblapexMoto.SendToBack()
                    .PnlApexMoto.SendToBack()
                End With
            ElseIf Me.WindowState = FormWindowState.Minimized Or Me.WindowState = FormWindowState.Normal Then
                With frmMenu
                End With
            End If
        Catch ex As Exception
            Call CatchOperations(ex, Me)
        End Try
    End Sub

    Private Sub leAcType_HandleCreated(sender As Object, e As System.EventArgs) Handles leAcType.HandleCreated
        Dim lcStr As String = ""
        Dim lcErrstr As String = ""
        Dim loTempDt As DataTable
        Try
            ' The guard keeps the columns from being added a second time if the handle is
            ' recreated.
            If leAcType.Properties.DataSource Is Nothing = True Then
                lcStr += "SELECT NACCOUNTTYPE,CACCOUNTDESC FROM TBLACCOUNTTYPE "
                loTempDt = LD_DataTable(lcStr, gcUserId, gcUserPass, gcDataString(0), lcErrstr)
                leAcType.Properties.DataSource = loTempDt.DefaultView
                With leAcType.Properties
                    ' The editor text is hidden, so users pick from the popup list, and only the
                    ' description column is visible.
                    .TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.HideTextEditor
                    .SearchMode = DevExpress.XtraEditors.Controls.SearchMode.AutoComplete
                    .Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("CACCOUNTDESC", 20, "Ac Desc"))
                    .Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("NACCOUNTTYPE", 10, "Ac Code"))
                    .DisplayMember = "CACCOUNTDESC"
                    .ValueMember = "NACCOUNTTYPE"
                    .Columns("NACCOUNTTYPE").Visible = False
                    .ShowPopupShadow = False
                End With
            End If
        Catch ex As Exception
            Call CatchOperations(ex, Me)
        End Try
    End Sub


    Private Sub ctxtclientcode_Validated(sender As Object, e As System.EventArgs) Handles ctxtclientcode.Validated
        ' Validated fires after the control loses focus with valid input, so typing a code and
        ' tabbing out loads that client. showClientDetails then disables this box.
        mcclientcode = sender.text
        showClientDetails(mcclientcode)
    End Sub
    Private Sub ShowCDSLRecord(ByVal mnNewCommonClientnumber As Integer)

        Dim lcStr As String = ""
        Dim lcErrstr As String = ""
        Dim loDataTable As DataTable
        Dim mnDpId As Integer = 0
        Dim loLdcommFunc As New LDcommonFunctions

        Try

            lcStr = ""

            lcStr += " SELECT distinct TBLCDSLCLIENTPOA.CCLPOAID, TBLCDSLCLIENTPOA.CREMARKS,"
            lcStr += " TBLCDSLCLIENTPOA.DPOASETUPDATE, TBLCDSLCLIENTPOA.DEFFECTIVEFROMDATE, TBLCDSLCLIENTPOA.DEFFECTIVEENDDATE,"
            lcStr += " TBLCDSLCLIENTPOA.CPOATOOPERATEACCOUNT, TBLCDSLCLIENTPOA.CGPABPAFLAG, TBLCDSLCLDETAILS.NCOMMONCLIENTNUMBER,"
            lcStr += " TBLCDSLCLDETAILS.CPOAID,DPCDSL.TBLCOMPANYMASTER.NFIRMNUMBER, TBLCDSLCLDETAILS.NDPID"
            ' DPCDSL.TBLCOMPANYMASTER is read through the CMCDSLLINK database link to get the firm
            ' number for the client's DP id. Its outer join means a client still appears when
            ' there is no company match.
            lcStr += " from TBLCDSLCLIENTPOA , TBLCLMAST, TBLCDSLCLDETAILS, DPCDSL.TBLCOMPANYMASTER@CMCDSLLINK"
            lcStr += " WHERE  TBLCLMAST.NCOMMONCLIENTNUMBER = TBLCDSLCLDETAILS.NCOMMONCLIENTNUMBER(+)"
            lcStr += " AND TBLCLMAST.NCOMMONCLIENTNUMBER = TBLCDSLCLIENTPOA.NCOMMONCLIENTNUMBER(+) "
            ' The client number is inserted as a bare numeric literal, and the filter on
            ' TBLCDSLCLDETAILS drops any client without a CDSL detail row.
            lcStr += " AND TBLCDSLCLDETAILS.NCOMMONCLIENTNUMBER=" & mnNewCommonClientnumber & " "
            lcStr += " AND TBLCDSLCLDETAILS.NDPID=DPCDSL.TBLCOMPANYMASTER.NDPID(+) "

            locdslDataTable = LD_DataTable(lcStr, gcUserId, gcUserPass, gcDataString(0), lcErrstr)
            With locdslDataTable
                If locdslDataTable Is Nothing = False Then
                    ' With several POA rows, only the first one fills the text boxes. The DISTINCT
                    ' removes only exact duplicate rows.
                    If .Rows.Count > 0 Then
                        Try
                            ctxtcdslpoagpabpaflag.Text = .Rows(0)("CGPABPAFLAG").ToString.Trim
                            ctxtcdslpoaoperatoracflag.Text = .Rows(0)("CPOATOOPERATEACCOUNT").ToString.Trim
                            ctxtcdslpoaoremarks.Text = .Rows(0)("CREMARKS").ToString.Trim
                            ctxtcdslsetuppoaid.Text = .Rows(0)("CCLPOAID").ToString.Trim
                            ctxtcdslpoaid.Text = .Rows(0)("CPOAID").ToString.Trim
                            ' gNdpid is shared state, so later code that reads it sees the DP id
                            ' of the client most recently shown.
                            gNdpid = .Rows(0)("NDPID").ToString.Trim
                        Catch ex As Exception
                            Call CatchOperations(ex, Nothing)
                            ' A failed column read exits before the grid and signature loads,
                            ' which leaves them showing the previous client.
                            Exit Sub
                        End Try
                    End If
                Else
                    ' A Nothing table stops here, but an empty table falls through, so the grid
                    ' and signature loads still run for a client with no POA row.
                    Exit Sub
                End If
            End With

            Call ShowCDSLGriddata(mnNewCommonClientnumber)
            ' The signature is looked up by the code currently in the client-code box and by
            ' mncomclnumber, which showClientDetails sets before calling this method.
            ShowscannedBosign(ctxtclientcode.Text.ToString.Trim, mncomclnumber, "BoCdslSignature", "")

        Catch ex As Exception
            Call CatchOperations(ex, Nothing)
        End Try
    End Sub
End Class
