' Loads branch-master rows over a database link and shows them in a grid and navigator, fills the
' edit controls for one branch and ticks the firms linked to it. FillDNFillDisplay stores every
' branch in the form-level moDataTable. ClearForm resets the form, calls FillDNFillDisplay and
' then passes the first row's branch code to DisplayRecords, so that order matters. CheckFirm and
' CheckRegionCode run lookups keyed on the current branch-code and region-code text, and leCity
' binds its city lookup the first time its handle is created. Option Compare Text makes the string
' = comparisons below ignore case.
Option Compare Text
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls
Imports System.Runtime.InteropServices
Imports System.Drawing.Imaging
Imports System.Drawing
Partial Public Class frmLDBranchmaster
    Inherits DevExpress.XtraEditors.XtraForm
    Implements IMenuDetails


    ''' <summary>
    ''' Displays All Branches in Grid
    ''' </summary>
    Private Sub FillDNFillDisplay()
        Try
            Dim lcToken As String = ""
            Dim lcqry As String
            ' No WHERE clause, so every branch row is read. BRANCHCODE must stay the first column
            ' because ClearForm reads Item(0) as the branch code.
            lcqry = "SELECT BRANCHCODE,BRANCHNAME,DEFAULTCODE,EMAIL,FTPDIR,AUTHSIGN1, "
            lcqry = lcqry & "AUTHSIGN2,ADDRESS1,ADDRESS2,ADDRESS3,CTCLBRANCHCODE,CTCLDEALERCODE, "
            lcqry = lcqry & "CROCODE,CHDFCPRINTLOCATION,CUTIPRINTLOCATION,CCITIPRINTLOCATION, "
            lcqry = lcqry & "ACTIVE,TEL1,BRANCHTYPE,CONTACTPERSON,OPENDATE,CLOSEDATE,CICICIPRINTLOCATION,  "
            lcqry = lcqry & "CSCBPRINTLOCATION,CIDBIPRINTLOCATION,CMOBILENO,CCTCLIPADDRESS  "
            lcqry = lcqry & " FROM LDBO.BRANCHHO@CMLDLINK "
            ' moDataTable is replaced on each call and shared with ClearForm, which reads it right
            ' after this returns.
            moDataTable = GetDataTable(lcqry)
            ' The grid is rebound even when the result is empty, so stale rows disappear. The
            ' navigator and grid features are only set up when rows exist.
            grconldbranchdetails.DataSource = moDataTable.DefaultView
            If moDataTable.Rows.Count > 0 Then
                DNFillDisplay.DataSource = moDataTable.DefaultView
                SetGridFeatures(grvwldbranchdetails)
            End If
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' Rtrieves Branch Information according to Branchcode and Firmnumber
    ''' </summary>
    Private Sub DisplayRecords(ByVal pcBrCode As String, Optional ByVal pcFirmNo As String = Nothing)
        Try
            Dim lcQry As String = String.Empty
            Dim ldt As DataTable
            Dim ldtFirm As DataTable
            Dim lcToken As String = String.Empty

            ' Quotes in the code are doubled so the value stays inside the SQL literal. FIRMNUMBER
            ' is aliased as CFIRMNUMBER because the firm-ticking loop below looks it up by that
            ' name.
            lcQry = " SELECT BRANCHCODE,BRANCHNAME,DEFAULTCODE,EMAIL,FTPDIR,AUTHSIGN1,  AUTHSIGN2,ADDRESS1,ADDRESS2,ADDRESS3,CTCLBRANCHCODE,CTCLDEALERCODE,  CROCODE,CHDFCPRINTLOCATION,CUTIPRINTLOCATION,CCITIPRINTLOCATION,  ACTIVE,TEL1,BRANCHTYPE,CONTACTPERSON,OPENDATE,CLOSEDATE,CICICIPRINTLOCATION,   CSCBPRINTLOCATION,CIDBIPRINTLOCATION,CMOBILENO,CCTCLIPADDRESS,FIRMNUMBER AS CFIRMNUMBER , CYESBANKPRINTLOCATION,CSUBBRANCHTYPE,CSERVICEBRANCH,Cfofrontcode,Ccurfrontcode,cprintbranch,  NNOOFCOPIES, CCITY,  NPINCODE,  CSTATE, CCOUNTRY,CPANNO,CAPREGISTRATIONNO FROM LDBO.BRANCHHO@CMLDLINK  WHERE BRANCHHO.BRANCHCODE='" & Replace(pcBrCode, "'", "''") & "' "
            ' Only Nothing skips the firm filter. An empty string still adds "Firmnumber = ''".
            ' Without a filter, one row per firm can come back for the same branch code.
            If pcFirmNo IsNot Nothing Then lcQry = lcQry & " and BRANCHHO.Firmnumber = '" & Replace(pcFirmNo, "'", "''") & "'"
            ldt = LD_DataTable(lcQry, gcUserId, gcUserPass, gcDataString(0), lcToken)
            If ldt IsNot Nothing Then
                If ldt.Rows.Count > 0 Then
                    ' Only the first row fills the edit controls. Later rows are used only to tick
                    ' extra firms.
                    ctxtbranchcode.Text = ldt.Rows(0).Item("BRANCHCODE").ToString
                    ctxtbranchname.Text = ldt.Rows(0).Item("BRANCHNAME").ToString
                    ctxtbranchaddress1.Text = ldt.Rows(0).Item("ADDRESS1").ToString
                    ctxtbranchaddress2.Text = ldt.Rows(0).Item("ADDRESS2").ToString
                    ctxtbranchaddress3.Text = ldt.Rows(0).Item("ADDRESS3").ToString
                    ctxtauthorisedsign1.Text = ldt.Rows(0).Item("AUTHSIGN1").ToString
                    ctxtauthorisedsign2.Text = ldt.Rows(0).Item("AUTHSIGN2").ToString
                    ctxtbranchcontactperson.Text = ldt.Rows(0).Item("CONTACTPERSON").ToString
                    ctxtbranchemailaddress.Text = ldt.Rows(0).Item("EMAIL").ToString
                    ctxtctclbranch.Text = ldt.Rows(0).Item("CTCLBRANCHCODE").ToString
                    ctxtctcldealercode.Text = ldt.Rows(0).Item("CTCLDEALERCODE").ToString
                    ctxtftpdiretory.Text = ldt.Rows(0).Item("FTPDIR").ToString
                    ctxtipaddress.Text = ldt.Rows(0).Item("CCTCLIPADDRESS").ToString
                    ctxtmobileno.Text = ldt.Rows(0).Item("CMOBILENO").ToString
                    ctxttelephoneno.Text = ldt.Rows(0).Item("TEL1").ToString
                    ' Each lookup gets both EditValue and Text from the same column. Only the
                    ' branch type, sub-type and country text are trimmed, so the other lookup
                    ' values keep any stored padding.
                    lebranchcmsciti.EditValue = ldt.Rows(0).Item("CCITIPRINTLOCATION").ToString
                    lebranchcmsciti.Text = ldt.Rows(0).Item("CCITIPRINTLOCATION").ToString
                    lebranchcmshdfc.EditValue = ldt.Rows(0).Item("CHDFCPRINTLOCATION").ToString
                    lebranchcmshdfc.Text = ldt.Rows(0).Item("CHDFCPRINTLOCATION").ToString
                    lebranchcmsicici.EditValue = ldt.Rows(0).Item("CICICIPRINTLOCATION").ToString
                    lebranchcmsicici.Text = ldt.Rows(0).Item("CICICIPRINTLOCATION").ToString
                    lebranchcmsidbi.EditValue = ldt.Rows(0).Item("CIDBIPRINTLOCATION").ToString
                    lebranchcmsidbi.Text = ldt.Rows(0).Item("CIDBIPRINTLOCATION").ToString
                    lebranchcmsscb.EditValue = ldt.Rows(0).Item("CSCBPRINTLOCATION").ToString
                    lebranchcmsscb.Text = ldt.Rows(0).Item("CSCBPRINTLOCATION").ToString
                    lebranchcmsuti.EditValue = ldt.Rows(0).Item("CUTIPRINTLOCATION").ToString
                    lebranchcmsuti.Text = ldt.Rows(0).Item("CUTIPRINTLOCATION").ToString
                    lebranchtype.EditValue = ldt.Rows(0).Item("BRANCHTYPE").ToString.Trim
                    lebranchtype.Text = ldt.Rows(0).Item("BRANCHTYPE").ToString.Trim
                    leregionalcode.EditValue = ldt.Rows(0).Item("CROCODE").ToString
                    leregionalcode.Text = ldt.Rows(0).Item("CROCODE").ToString
                    lebranchcmsyes.EditValue = ldt.Rows(0).Item("CYESBANKPRINTLOCATION").ToString
                    lebranchcmsyes.Text = ldt.Rows(0).Item("CYESBANKPRINTLOCATION").ToString
                    leBranchSubType.EditValue = ldt.Rows(0).Item("CSUBBRANCHTYPE").ToString.Trim
                    leBranchSubType.Text = ldt.Rows(0).Item("CSUBBRANCHTYPE").ToString.Trim
                    ctxtServiceBranch.Text = ldt.Rows(0).Item("CSERVICEBRANCH").ToString.Trim
                    ' A DBNull or blank column gives "" from ToString and shows a single space;
                    ' otherwise the raw value is used. For example, a null CLOSEDATE gives " ".
                    ' IIf evaluates both arms, so the raw item is read either way.
                    ddpbranchclosedate.Text = IIf(ldt.Rows(0).Item("CLOSEDATE").ToString.Trim = "", " ", ldt.Rows(0).Item("CLOSEDATE"))
                    ddpbranchopendate.Text = IIf(ldt.Rows(0).Item("OPENDATE").ToString.Trim = "", " ", ldt.Rows(0).Item("OPENDATE"))
                    cTxtCTCLFOCode.Text = IIf(ldt.Rows(0).Item("Cfofrontcode").ToString.Trim = "", " ", ldt.Rows(0).Item("Cfofrontcode"))
                    cTxtCTCLCurr.Text = IIf(ldt.Rows(0).Item("Ccurfrontcode").ToString.Trim = "", " ", ldt.Rows(0).Item("Ccurfrontcode"))
                    cTxtPrintBranch.Text = IIf(ldt.Rows(0).Item("cprintbranch").ToString.Trim = "", " ", ldt.Rows(0).Item("cprintbranch"))
                    leState.EditValue = ldt.Rows(0).Item("CSTATE").ToString
                    leState.Text = ldt.Rows(0).Item("CSTATE").ToString
                    leCity.EditValue = ldt.Rows(0).Item("CCITY").ToString
                    leCity.Text = ldt.Rows(0).Item("CCITY").ToString
                    leCountry.EditValue = ldt.Rows(0).Item("CCOUNTRY").ToString
                    leCountry.Text = ldt.Rows(0).Item("CCOUNTRY").ToString.Trim
                    ctxtPincode.Text = IIf(ldt.Rows(0).Item("NPINCODE").ToString.Trim = "", " ", ldt.Rows(0).Item("NPINCODE"))
                    SpNoOfCopies.Text = IIf(ldt.Rows(0).Item("NNOOFCOPIES").ToString.Trim = "", " ", ldt.Rows(0).Item("NNOOFCOPIES"))
                    ' Because of Option Compare Text, "y" also ticks the box. Any other value,
                    ' including a null, leaves it unchecked.
                    If ldt.Rows(0).Item("DEFAULTCODE").ToString = "Y" Then
                        chkdefaultbranch.CheckState = Windows.Forms.CheckState.Checked
                    Else
                        chkdefaultbranch.CheckState = Windows.Forms.CheckState.Unchecked
                    End If
                    If ldt.Rows(0).Item("ACTIVE").ToString = "Y" Then
                        chkbranchstatusactive.CheckState = Windows.Forms.CheckState.Checked
                    Else
                        chkbranchstatusactive.CheckState = Windows.Forms.CheckState.Unchecked
                    End If

                    ctxtPanNo.Text = ldt.Rows(0).Item("CPANNO").ToString.Trim
                    ctxtAPregno.Text = ldt.Rows(0).Item("CAPREGISTRATIONNO").ToString.Trim

                    'Get Firmname
                    lcQry = "SELECT 0 AS ""SEL"",LDBO.TBLFIRMCREATION.CUSERFIRMCODE,'N' AS ""CSEL""  FROM LDBO.TBLFIRMCREATION@CMLDLINK "
                    ldtFirm = LD_DataTable(lcQry, gcUserId, gcUserPass, gcDataString(0), lcToken)
                    If ldtFirm IsNot Nothing Then
                        If ldtFirm.Rows.Count > 0 Then
                            grconldfirmname.DataSource = ldtFirm.DefaultView
                            ' Column 0 is SEL, so the checkbox editor Repochk draws it.
                            grvwldfirmname.Columns(0).ColumnEdit = Repochk
                            Dim locc As Int32
                            For i As Integer = 0 To ldt.Rows.Count - 1
                                ' The search starts at row 0 and looks in column 1, CUSERFIRMCODE,
                                ' for each branch row's firm number. A negative result means the
                                ' firm is not listed, and it is skipped. Example: branch rows for
                                ' firms 01 and 02 tick both rows if both codes are present.
                                locc = grvwldfirmname.LocateByValue(0, grvwldfirmname.Columns(1), ldt.Rows(i)("CFIRMNUMBER").ToString)
                                If locc >= 0 Then
                                    With grvwldfirmname
                                        ' The grid is made editable only for these two writes and
                                        ' is read-only again afterwards, so the user cannot toggle
                                        ' firms while browsing.
                                        grvwldfirmname.OptionsBehavior.Editable = True
                                        grvwldfirmname.SetRowCellValue(locc, grvwldfirmname.Columns("SEL"), 1)
                                        grvwldfirmname.SetRowCellValue(locc, grvwldfirmname.Columns("CSEL"), "Y")
                                        grvwldfirmname.OptionsBehavior.Editable = False
                                    End With
                                End If
                            Next
                        End If
                    End If
                End If
            End If

            ldt = Nothing
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' Clears All control
    ''' </summary>
    Private Sub ClearForm()
        Try
            mcUact = ""
            moLdcommFunc.LD_ClearControls(Me)
            moLdcommFunc.LD_EnableChange(Me, False)
            ' The menu items are accessed late-bound. Save is disabled and every other item is
            ' enabled, and the name test ignores case.
            For Each lomenu As Object In brMainMenu.Items
                If lomenu.name = "Save" Then
                    lomenu.enabled = False
                Else
                    lomenu.enabled = True
                End If
            Next
            ' The branch list must be reloaded before moDataTable is read below.
            FillDNFillDisplay()
            chkSaveToCDSL.CheckState = Windows.Forms.CheckState.Unchecked
            chkSaveToNSDL.CheckState = Windows.Forms.CheckState.Unchecked
            If moDataTable.Rows.Count > 0 Then
                DNFillDisplay.Enabled = True
                ' Item(0) is BRANCHCODE from the list query. No firm number is passed, so every
                ' firm row for that branch gets ticked.
                DisplayRecords(moDataTable.Rows(0).Item(0).ToString)
            End If
            ' Both grids end read-only after DisplayRecords, which itself toggles the firm grid.
            grvwldfirmname.OptionsBehavior.Editable = False
            grvwldbranchdetails.OptionsBehavior.Editable = False
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub


    Public Sub FillDPID()
        Try
            ' The items are cleared first so that repeated calls do not duplicate DP IDs.
            ccboDPID.Properties.Items.Clear()
            Dim lcToken As String = ""
            Dim lcqry As String = ""
            Dim lodr As Oracle.ManagedDataAccess.Client.OracleDataReader
            lcqry = ""
            lcqry = lcqry & " select  tblcompanymaster.NDPID as NDPID from dpcdsl.tblcompanymaster@cmcdsllink order by ndpid  "

            lodr = moLdconn.LD_DataReader(lcqry, gcUserId, gcUserPass, gcDataString(0), lcToken, Nothing)
            ' If the reader is missing or empty, the method exits early and the combo is left
            ' empty. The font below is only applied when rows were read.
            If lodr Is Nothing Then Exit Sub
            If lodr.HasRows = False Then
                lodr.Close()
                Exit Sub
            End If
            Try
                While lodr.Read()
                    ' A null NDPID is added as an empty item. The items arrive sorted by ndpid.
                    ccboDPID.Properties.Items.Add(IIf(IsDBNull(lodr("NDPID")), "", lodr("NDPID")))
                End While
            Finally
                ' Finally closes the reader even when Read or Add throws. The outer Catch then
                ' reports the error.
                lodr.Close()
            End Try
            ccboDPID.Properties.Appearance.Font = New Font("Bookman Old Style", 7.8, FontStyle.Regular, GraphicsUnit.Point, Byte.MinValue)
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub


    ''' <summary>
    ''' Returns True only when branchho holds a row with this firm number and the branch code
    ''' exactly as typed in ctxtbranchcode. That text is not trimmed, unlike the region code in
    ''' CheckRegionCode. A null table, an empty result or an exception leaves the result False.
    ''' </summary>
    Private Function CheckFirm(ByVal lcldfirm As String) As Boolean
        Try
            CheckFirm = False
            Dim lcToken As String = ""
            Dim lcqry As String = ""
            lcqry = "Select branchcode from ldbo.branchho@cmldlink where firmnumber='" & Replace(lcldfirm, "'", "''") & "' "
            lcqry = lcqry & "and branchcode='" & Replace(ctxtbranchcode.Text, "'", "''") & "' "
            Dim ldt As DataTable
            ldt = LD_DataTable(lcqry, gcUserId, gcUserPass, gcDataString(0), lcToken)
            If ldt IsNot Nothing Then
                If ldt.Rows.Count > 0 Then
                    CheckFirm = True
                    Exit Function
                End If

                ldt = Nothing
            Else
                CheckFirm = False
            End If

        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Function

    ''' <summary>
    ''' Returns True when no region row matches this firm and the trimmed region code, which is the
    ''' opposite sense to CheckFirm. Example: firm 01 with code R1 missing from tblregionmaster
    ''' gives True. A found row, a null table or an exception gives False.
    ''' </summary>
    Private Function CheckRegionCode(ByVal lcldfirm As String) As Boolean
        Try
            CheckRegionCode = False
            Dim lcToken As String = ""
            Dim lcqry As String = ""
            lcqry = "Select crocode from ldbo.tblregionmaster@cmldlink where cfirmnumber='" & Replace(lcldfirm, "'", "''") & "' "
            lcqry = lcqry & "and crocode='" & Replace(leregionalcode.Text.Trim, "'", "''") & "' "
            Dim ldt As DataTable
            ldt = LD_DataTable(lcqry, gcUserId, gcUserPass, gcDataString(0), lcToken)
            If ldt IsNot Nothing Then
                If ldt.Rows.Count = 0 Then
                    CheckRegionCode = True
                    Exit Function
                End If

                ldt = Nothing
            Else
                CheckRegionCode = False
            End If

        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Function

    ''' <summary>
    ''' Supplies the frmMenu menu item for this form, as IMenuDetails requires, from the default
    ''' form instance.
    ''' </summary>
    Public ReadOnly Property Menu() As DevExpress.XtraBars.BarButtonItem Implements IMenuDetails.Menu
        Get
            Return My.Forms.frmMenu.mnuldbranchmaster
        End Get
    End Property

    ''' <summary>
    ''' HandleCreated can fire again if the handle is recreated. The DataSource check binds the
    ''' lookup only once and sets the columns once. sender is used late-bound.
    ''' </summary>
    Private Sub leCity_HandleCreated(sender As Object, e As EventArgs) Handles leCity.HandleCreated
        Dim lccon As String = ""
        Dim lcToken As String = ""
        Try
            If sender.Properties.DataSource Is Nothing Then
                lccon = " select tblcitylookup.ccity as ""City"" from tblcitylookup@cmldlink"
                With sender
                    ' If LD_DataTable returns Nothing, DefaultView throws and Catch reports the
                    ' error. DataSource then stays Nothing, so the next handle creation tries
                    ' again.
                    .Properties.DataSource = LD_DataTable(lccon, gcUserId, gcUserPass, gcDataString(0), lcToken).DefaultView
                    .Properties.ShowPopupShadow = False
                    .Properties.SearchMode = SearchMode.AutoComplete
                    .Properties.ShowDropDown = ShowDropDown.SingleClick
                    .Properties.CloseUpKey = New DevExpress.Utils.KeyShortcut(Keys.Space)
                    ' The query aliases the column as "City", and the display and value members
                    ' both use it. That way the CCITY text that DisplayRecords puts into EditValue
                    ' matches a list value directly.
                    .Properties.Columns.Add(New LookUpColumnInfo("City", 20, "City"))
                    .Properties.DisplayMember = "City"
                    .Properties.ValueMember = "City"
                    ' Hiding the text editor stops free typing, so a city can only be picked from
                    ' the popup, which Space closes.
                    .Properties.TextEditStyle = TextEditStyles.HideTextEditor

                End With
            End If

        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub
End Class
