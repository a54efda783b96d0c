' Fills the client name-change screen for one client number with the current names from the ws
' service, shown per holder tab and per group. Each loader first blanks its boxes and locks its
' old-value boxes. It then requests a table by request code (1–3 for holders, 4–6 for the three
' groups), converts it with generatetable and copies row 0 into both the old and new boxes, so
' each editable copy starts equal to the stored value. visibleemail separately decides which of
' the three groups can be edited. Option Compare Text makes the errNouser string check in this
' file case-insensitive, and failures inside each loader's Try block are logged through
' nssp.writelog instead of raised.
Option Compare Text
Imports TORVEDOR

Partial Public Class frmNameChangedDetails
    Inherits DevExpress.XtraEditors.XtraForm
    Implements IMenuDetails
    ''' <summary>
    ''' Resets and reloads the first, second and third holder tabs. The tab-enable checks run before
    ''' the Try block, so an exception from getKraDetails or GetRecord is not caught here; only the
    ''' name loading below is guarded.
    ''' </summary>
    Private Sub getsingnedtaxapplicantdetails(ByVal clientintnum As Integer)
        ctxtfhfnameaspan.Enabled = False
        ctxtfhmnameaspan.Enabled = False
        ctxtfhlnameaspan.Enabled = False
        ctxtldnameasperPAN.Enabled = False
        ctxtshfnameaspan.Enabled = False
        ctxtshmnameaspan.Enabled = False
        ctxtshlnameaspan.Enabled = False
        ctxtldshnameasperPAN.Enabled = False
        ctxtthfnameaspan.Enabled = False
        ctxtthmnameaspan.Enabled = False
        ctxtthlnameaspan.Enabled = False
        ctxtldthnameasperPAN.Enabled = False
        ctxtshcdslreold.Enabled = False
        ctxtshcdslresnew.Enabled = False
        ctxtthcdslresnew.Enabled = False
        ctxtththcdslresold.Enabled = False
        ctxtshnsdlresnew.Enabled = False
        ctxtshnsdlresold.Enabled = False
        ctxtthnsdlresnew.Enabled = False
        ctxtthnsdlresold.Enabled = False
        ' Every box is blanked, including the new ones, so a holder with no returned row shows
        ' empty fields rather than values left over from a previously shown client.
        ctxtfhfnameaspan.Text = ""
        ctxtfhmnameaspan.Text = ""
        ctxtfhlnameaspan.Text = ""
        ctxtldnameasperPAN.Text = ""
        ctxtfhfnameaspannew.Text = ""
        ctxtfhmnameaspannew.Text = ""
        ctxtfhlnameaspannew.Text = ""
        ctxtldnameasperPANnew.Text = ""
        ctxtshfnameaspan.Text = ""
        ctxtshmnameaspan.Text = ""
        ctxtshlnameaspan.Text = ""
        ctxtldshnameasperPAN.Text = ""
        ctxtshfnameaspannew.Text = ""
        ctxtshmnameaspannew.Text = ""
        ctxtshlnameaspannew.Text = ""
        ctxtldshnameasperPANnew.Text = ""
        ctxtshnsdlresnew.Text = ""
        ctxtshnsdlresold.Text = ""
        ctxtshcdslreold.Text = ""
        ctxtshcdslresnew.Text = ""
        ctxtthfnameaspan.Text = ""
        ctxtthmnameaspan.Text = ""
        ctxtthlnameaspan.Text = ""
        ctxtldthnameasperPAN.Text = ""
        ctxtthfnameaspannew.Text = ""
        ctxtthmnameaspannew.Text = ""
        ctxtthlnameaspannew.Text = ""
        ctxtldthnameasperPANnew.Text = ""
        ctxtthnsdlresnew.Text = ""
        ctxtthnsdlresold.Text = ""
        ctxtthcdslresnew.Text = ""
        ctxtththcdslresold.Text = ""
        Dim cls As New clsValidate
        Dim strquery As String = ""
        Dim strresponse As String = ""
        ' The GetRecord reply to request code 15 decides the second holder tab; a reply equal to
        ' errNouser disables both the second and third holder tabs.
        strquery = ws.getKraDetails(_datasource, 15, "", clientintnum, "", "", "", "", "", "", _clientlevel)
        strresponse = cls.GetRecord(strquery, _clientlevel)
        If (strresponse = errNouser) Then
            tabsecholder.PageEnabled = False
            tabthirdholder.PageEnabled = False
        Else
            tabsecholder.PageEnabled = True
            tabthirdholder.PageEnabled = True
        End If
        ' The third tab needs both checks to pass: it is enabled only if the second tab is enabled
        ' and the request-16 reply also differs from errNouser. For example, a request-15 reply of
        ' errNouser disables both tabs without request 16 ever being sent.
        If (tabsecholder.PageEnabled = True) Then
            strquery = ws.getKraDetails(_datasource, 16, "", clientintnum, "", "", "", "", "", "", _clientlevel)
            strresponse = cls.GetRecord(strquery, _clientlevel)
            If (strresponse = errNouser) Then
                tabthirdholder.PageEnabled = False
            Else
                tabthirdholder.PageEnabled = True
            End If
        Else
            tabthirdholder.PageEnabled = False
        End If

        Dim dtdetails As New DataTable
        Dim strvalidate As String
        Dim strpan As String = ""

        Try

            ' Requests 1, 2 and 3 return the same column names for the first, second and third
            ' holder; only row 0 of each table is used and any further rows are ignored.
            strpan = ws.getnamechangedetails(_datasource, 1, clientintnum, _clientlevel)
            dtdetails = generatetable(strpan, _clientlevel)
            If (dtdetails.Rows.Count > 0) Then
                ' ToString turns a DBNull column into an empty string, so a null name shows as a
                ' blank box instead of failing.
                ctxtfhfnameaspan.Text = dtdetails.Rows(0)("c_fhfname_asper_pan").ToString.Trim
                ctxtfhmnameaspan.Text = dtdetails.Rows(0)("c_fhmname_asper_pan").ToString.Trim
                ctxtfhlnameaspan.Text = dtdetails.Rows(0)("c_fhlname_asper_pan").ToString.Trim
                ctxtldnameasperPAN.Text = dtdetails.Rows(0)("c_ld_name_asper_pan").ToString.Trim
                ' The new boxes get the same trimmed values as the locked old ones, giving the
                ' user a starting point to edit while the old boxes keep the stored name.
                ctxtfhfnameaspannew.Text = dtdetails.Rows(0)("c_fhfname_asper_pan").ToString.Trim
                ctxtfhmnameaspannew.Text = dtdetails.Rows(0)("c_fhmname_asper_pan").ToString.Trim
                ctxtfhlnameaspannew.Text = dtdetails.Rows(0)("c_fhlname_asper_pan").ToString.Trim
                ctxtldnameasperPANnew.Text = dtdetails.Rows(0)("c_ld_name_asper_pan").ToString.Trim
            End If

            strpan = ws.getnamechangedetails(_datasource, 2, clientintnum, _clientlevel)
            dtdetails = generatetable(strpan, _clientlevel)
            If (dtdetails.Rows.Count > 0) Then
                ctxtshfnameaspan.Text = dtdetails.Rows(0)("c_fhfname_asper_pan").ToString.Trim
                ctxtshmnameaspan.Text = dtdetails.Rows(0)("c_fhmname_asper_pan").ToString.Trim
                ctxtshlnameaspan.Text = dtdetails.Rows(0)("c_fhlname_asper_pan").ToString.Trim
                ctxtldshnameasperPAN.Text = dtdetails.Rows(0)("c_ld_name_asper_pan").ToString.Trim
                ctxtshfnameaspannew.Text = dtdetails.Rows(0)("c_fhfname_asper_pan").ToString.Trim
                ctxtshmnameaspannew.Text = dtdetails.Rows(0)("c_fhmname_asper_pan").ToString.Trim
                ctxtshlnameaspannew.Text = dtdetails.Rows(0)("c_fhlname_asper_pan").ToString.Trim
                ctxtldshnameasperPANnew.Text = dtdetails.Rows(0)("c_ld_name_asper_pan").ToString.Trim
                ' Only the second and third holder loads fill NSDL and CDSL boxes, and each
                ' old/new pair receives the same first-name value.
                ctxtshnsdlresnew.Text = dtdetails.Rows(0)("c_first_name_nsdl").ToString.Trim
                ctxtshnsdlresold.Text = dtdetails.Rows(0)("c_first_name_nsdl").ToString.Trim
                ctxtshcdslreold.Text = dtdetails.Rows(0)("c_first_name_cdsl").ToString.Trim
                ctxtshcdslresnew.Text = dtdetails.Rows(0)("c_first_name_cdsl").ToString.Trim
            End If

            strpan = ws.getnamechangedetails(_datasource, 3, clientintnum, _clientlevel)
            dtdetails = generatetable(strpan, _clientlevel)
            If (dtdetails.Rows.Count > 0) Then
                ctxtthfnameaspan.Text = dtdetails.Rows(0)("c_fhfname_asper_pan").ToString.Trim
                ctxtthmnameaspan.Text = dtdetails.Rows(0)("c_fhmname_asper_pan").ToString.Trim
                ctxtthlnameaspan.Text = dtdetails.Rows(0)("c_fhlname_asper_pan").ToString.Trim
                ctxtldthnameasperPAN.Text = dtdetails.Rows(0)("c_ld_name_asper_pan").ToString.Trim
                ctxtthfnameaspannew.Text = dtdetails.Rows(0)("c_fhfname_asper_pan").ToString.Trim
                ctxtthmnameaspannew.Text = dtdetails.Rows(0)("c_fhmname_asper_pan").ToString.Trim
                ctxtthlnameaspannew.Text = dtdetails.Rows(0)("c_fhlname_asper_pan").ToString.Trim
                ctxtldthnameasperPANnew.Text = dtdetails.Rows(0)("c_ld_name_asper_pan").ToString.Trim
                ctxtthnsdlresnew.Text = dtdetails.Rows(0)("c_first_name_nsdl").ToString.Trim
                ctxtthnsdlresold.Text = dtdetails.Rows(0)("c_first_name_nsdl").ToString.Trim
                ctxtthcdslresnew.Text = dtdetails.Rows(0)("c_first_name_cdsl").ToString.Trim
                ctxtththcdslresold.Text = dtdetails.Rows(0)("c_first_name_cdsl").ToString.Trim
            End If

        Catch ex As Exception
            ' All three holder loads share one Try, so an exception in an earlier load is logged
            ' and the later holders keep the blank values set above.
            nssp.writelog(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' Loads the ld group from request code 4 with the same pattern: clear, lock the old
    ''' first/middle/last boxes, then copy row 0 into both old and new boxes. The new boxes stay
    ''' editable because only the old ones are disabled.
    ''' </summary>
    Private Sub getTaxApplicantDetails(ByVal clientintnum As Integer)
        ctxtldfirstname.Text = ""
        ctxtldmidlename.Text = ""
        ctxtldlastname.Text = ""
        ctxtldfirstnewname.Text = ""
        ctxtldmiddlenamenew.Text = ""
        ctxtldlastnamenew.Text = ""
        ctxtldfirstname.Enabled = False
        ctxtldmidlename.Enabled = False
        ctxtldlastname.Enabled = False

        Dim dtldDetails As New DataTable
        Dim strldRecord As String = ""
        Dim strsqlldlink As String
        Try

            ' tab lD 
            strsqlldlink = ws.getnamechangedetails(_datasource, 4, clientintnum, _clientlevel)
            ' Request 4 rows use c_fname, c_mname and c_lname rather than the as-per-PAN columns
            ' read for the holder tabs; with no row every box stays empty.
            dtldDetails = generatetable(strsqlldlink, _clientlevel)
            If (dtldDetails.Rows.Count > 0) Then
                ctxtldfirstname.Text = dtldDetails.Rows(0)("c_fname").ToString.Trim
                ctxtldmidlename.Text = dtldDetails.Rows(0)("c_mname").ToString.Trim
                ctxtldlastname.Text = dtldDetails.Rows(0)("c_lname").ToString.Trim
                ctxtldfirstnewname.Text = dtldDetails.Rows(0)("c_fname").ToString.Trim
                ctxtldmiddlenamenew.Text = dtldDetails.Rows(0)("c_mname").ToString.Trim
                ctxtldlastnamenew.Text = dtldDetails.Rows(0)("c_lname").ToString.Trim

            End If
            ' tab lD end

        Catch ex As Exception
            nssp.writelog(ex, Me)
        End Try

    End Sub

    ''' <summary>
    ''' Loads the CDSL group from request code 5; unlike the ld group it also fills a reason code,
    ''' which has only a new box and is cleared with the others first.
    ''' </summary>
    Private Sub getsingnedcdslnamechange(ByVal clientintnum As Integer)
        ctxtcdslfirstname.Text = ""
        ctxtcdslmiddlename.Text = ""
        ctxtcdsllastname.Text = ""
        ctxtcdslfirstnamenew.Text = ""
        ctxtcdslMiddlenamenew.Text = ""
        ctxtcdsllastnamenew.Text = ""
        ctxtcdslreasoncodenew.Text = ""
        ctxtcdslfirstname.Enabled = False
        ctxtcdslmiddlename.Enabled = False
        ctxtcdsllastname.Enabled = False

        Dim dtcdslDetails As New DataTable
        Dim strcdslRecord As String = ""
        Dim strsqlcdslink As String

        Try

            strsqlcdslink = ws.getnamechangedetails(_datasource, 5, clientintnum, _clientlevel)
            dtcdslDetails = generatetable(strsqlcdslink, _clientlevel)
            If (dtcdslDetails.Rows.Count > 0) Then
                ctxtcdslfirstname.Text = dtcdslDetails.Rows(0)("c_fname").ToString.Trim
                ctxtcdslmiddlename.Text = dtcdslDetails.Rows(0)("c_mname").ToString.Trim
                ctxtcdsllastname.Text = dtcdslDetails.Rows(0)("c_lname").ToString.Trim

                ctxtcdslfirstnamenew.Text = dtcdslDetails.Rows(0)("c_fname").ToString.Trim
                ctxtcdslMiddlenamenew.Text = dtcdslDetails.Rows(0)("c_mname").ToString.Trim
                ctxtcdsllastnamenew.Text = dtcdslDetails.Rows(0)("c_lname").ToString.Trim
                ctxtcdslreasoncodenew.Text = dtcdslDetails.Rows(0)("n_reason_code").ToString.Trim
            End If

        Catch ex As Exception
            nssp.writelog(ex, Me)
        End Try

    End Sub

    ''' <summary>
    ''' Loads the NSDL group from request code 6, which carries a single name column v_fname instead
    ''' of separate first, middle and last names; only the old name box is locked.
    ''' </summary>
    Private Sub getsingnednsdlnamechange(ByVal clientintnum As Integer)
        ctxtnsdlname.Text = ""
        ctxtnsdlnewfirstname.Text = ""
        ctxtnsdlreasoncodenew.Text = ""
        ctxtnsdlname.Enabled = False
        Dim dtnsdlDetails As New DataTable
        Dim strnsdlRecord As String = ""
        Dim strsqlnsdllink As String

        Try

            strsqlnsdllink = ws.getnamechangedetails(_datasource, 6, clientintnum, _clientlevel)
            dtnsdlDetails = generatetable(strsqlnsdllink, _clientlevel)
            If (dtnsdlDetails.Rows.Count > 0) Then
                ctxtnsdlname.Text = dtnsdlDetails.Rows(0)("v_fname").ToString.Trim
                ctxtnsdlnewfirstname.Text = dtnsdlDetails.Rows(0)("v_fname").ToString.Trim
                ctxtnsdlreasoncodenew.Text = dtnsdlDetails.Rows(0)("n_reason_code").ToString.Trim

            End If

        Catch ex As Exception
            nssp.writelog(ex, Me)
        End Try

    End Sub

    ''' <summary>
    ''' Enables the three groups from a code 1–7 that works as a three-bit mask: 1 for the ld group,
    ''' 2 for CDSL, 4 for NSDL. For example 5 = 1 + 4 enables ld and NSDL and disables CDSL, while 7
    ''' enables all three.
    ''' </summary>
    Private Sub visibleemail(ByVal namechangeid As Integer)
        Try
            ' Values outside 1–7, including 0, match no Case, so the groups keep whatever enabled
            ' state they already had.
            Select Case namechangeid
                Case 1
                    grplddetails.Enabled = True
                    grpCDSLdetails.Enabled = False
                    grpnsdldetails.Enabled = False
                Case 2
                    grplddetails.Enabled = False
                    grpCDSLdetails.Enabled = True
                    grpnsdldetails.Enabled = False
                Case 3
                    grplddetails.Enabled = True
                    grpCDSLdetails.Enabled = True
                    grpnsdldetails.Enabled = False
                Case 4
                    grplddetails.Enabled = False
                    grpCDSLdetails.Enabled = False
                    grpnsdldetails.Enabled = True
                Case 5
                    grplddetails.Enabled = True
                    grpCDSLdetails.Enabled = False
                    grpnsdldetails.Enabled = True
                Case 6
                    grplddetails.Enabled = False
                    grpCDSLdetails.Enabled = True
                    grpnsdldetails.Enabled = True
                Case 7
                    grplddetails.Enabled = True
                    grpCDSLdetails.Enabled = True
                    grpnsdldetails.Enabled = True
            End Select
        Catch ex As Exception
            nssp.writelog(ex, Me)

        End Try
    End Sub


    ''' <summary>
    ''' Shadows hides the base form's Menu member, so IMenuDetails callers get the client name
    ''' change menu item held on frmmain.
    ''' </summary>
    Public Shadows ReadOnly Property Menu As DevExpress.XtraBars.BarButtonItem Implements IMenuDetails.Menu
        Get
            Return frmmain.barmnuMaster.mnuClientnamechange
        End Get
    End Property
End Class
