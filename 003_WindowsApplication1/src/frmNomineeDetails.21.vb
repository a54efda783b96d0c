Option Compare Text
Imports DevExpress.XtraEditors
Imports TORVEDOR
Partial Public Class frmNomineeDetails
    Inherits DevExpress.XtraEditors.XtraForm
    ''' <summary>
    ''' Runs after ctxtldshaddress1 passes validation. It either rejects the address because no name
    ''' has been entered, or copies it into the 2nd nominee address-1 box of the depository sections
    ''' selected by pbnlfrmcds.
    ''' </summary>
    Private Sub ctxtldshaddress1_Validated(sender As System.Object, e As System.EventArgs) Handles ctxtldshaddress1.Validated
        ' When pblnIsCAOPEN is empty, the handler returns before any check or copy, so neither the
        ' name rule nor the copying applies.
        If pblnIsCAOPEN = "" Then Exit Sub

        ' sender is typed as Object, so EditValue and Trim are resolved at run time. This only
        ' works when the sender is an editor whose EditValue holds a string. A blank address skips
        ' both the name rule and the copy.
        If (sender.EditValue.Trim() <> "") Then
            If (ctxtldshname.Text.Trim() = "") Then
                Dim result As DialogResult
                result = XtraMessageBox.Show("PLEASE FILL NAME", "Incomplete Information")
                ' The address is cleared before focus moves to the name box, so a value typed
                ' ahead of the name is discarded rather than kept or copied. The user must enter
                ' the name and then the address again.
                sender.EditValue = ""
                ctxtldshname.Focus()
                Exit Sub
            End If
            ' Example: with pbnlfrmcds = 5, only ctxtnsdl2ndnomaddress1 receives the text; with 6
            ' or 7, both the CDSL and NSDL boxes get it. Any value other than 3, 5, 6 or 7 copies
            ' nothing.
            Select Case pbnlfrmcds
                Case 3
                    ctxtcdsl2ndnomaddress1.Text = ctxtldshaddress1.Text
                Case 5
                    ctxtnsdl2ndnomaddress1.Text = ctxtldshaddress1.Text
                Case 6, 7
                    ctxtcdsl2ndnomaddress1.Text = ctxtldshaddress1.Text
                    ctxtnsdl2ndnomaddress1.Text = ctxtldshaddress1.Text
            End Select
        End If

    End Sub
    ''' <summary>
    ''' Same flow as the ctxtldshaddress1 handler, but for the 3rd nominee boxes, with one
    ''' difference. The Select Case sits outside the non-blank check, so the copy also runs when the
    ''' address is blank.
    ''' </summary>
    Private Sub ctxtldthaddress1_Validated(sender As System.Object, e As System.EventArgs) Handles ctxtldthaddress1.Validated
        If pblnIsCAOPEN = "" Then Exit Sub

        If (sender.EditValue.Trim() <> "") Then
            If (ctxtldthname.Text.Trim() = "") Then
                Dim result As DialogResult
                result = XtraMessageBox.Show("PLEASE FILL NAME", "Incomplete Information")
                ' Blanking the sender here leaves ctxtldthaddress1 empty, which is then copied on
                ' by the Select Case below.
                sender.EditValue = ""
                ctxtldthname.Focus()
                Exit Sub
            End If
        End If

        ' Because this copy is not guarded by the blank test, erasing ctxtldthaddress1 also erases
        ' the matching 3rd nominee boxes. Example: with pbnlfrmcds = 3 and an empty address,
        ' ctxtcdsl3rdnomaddress1 becomes empty too.
        Select Case pbnlfrmcds
            Case 3
                ctxtcdsl3rdnomaddress1.Text = ctxtldthaddress1.Text
            Case 5
                ctxtnsdl3rdnomaddress1.Text = ctxtldthaddress1.Text
            Case 6, 7
                ctxtcdsl3rdnomaddress1.Text = ctxtldthaddress1.Text
                ctxtnsdl3rdnomaddress1.Text = ctxtldthaddress1.Text
        End Select

    End Sub
    ''' <summary>
    ''' One KeyPress handler shared by every editor listed in the Handles clause. Each key press is
    ''' checked against the sending editor's edit mask, and keys that fail are swallowed.
    ''' </summary>
    Private Sub tccdsl_KeyPress(sender As System.Object, e As System.Windows.Forms.KeyPressEventArgs) Handles ctxtldregioncode.KeyPress, ctxtldzonalcode.KeyPress, ctxtldshrelation.KeyPress,
        ctxtldshaddress3.KeyPress, ctxtldshname.KeyPress, ctxtldshpin.KeyPress, ctxtldshaddress2.KeyPress, ctxtldshaddress1.KeyPress, ctxtldshpan.KeyPress,
        ctxtldshcountry.KeyPress, ctxtldshtelephone2.KeyPress, ctxtldshpager.KeyPress, ctxtldshtelephone1.KeyPress, ctxtldshfax.KeyPress, ctxtldshtelephone3.KeyPress,
        ctxtldthname.KeyPress, ctxtldthcountry.KeyPress, ctxtldthpin.KeyPress, ctxtldthmobile.KeyPress, ctxtldthtel3.KeyPress, ctxtldthtel2.KeyPress,
        ctxtldthtel1.KeyPress, ctxtldthfax.KeyPress, ctxtldshpassportissuedplace.KeyPress, ctxtldshpassportno.KeyPress, ctxtldthpassportissuedplace.KeyPress,
        ctxtldshemail.KeyPress, ctxtldthpager.KeyPress, ctxtldotherbillprovider.KeyPress, ctxtldotherbillno.KeyPress, ctxtldcincode.KeyPress,
        ctxtldmasterpancode.KeyPress, ntxtldcorrisdno.KeyPress, ctxtldcorrtelephone.KeyPress, ctxtldcorrstd.KeyPress, ctxtldpartneruid.KeyPress,
        ctxtcdsl3rdnomguruid.KeyPress, ctxtcdsl2ndnomguruid.KeyPress, ctxtcdslnomguruid.KeyPress, ctxtcdslnomineeuid.KeyPress, ctxtcdslnomineePhone.KeyPress,
        ctxtcdslnmguardianpin.KeyPress, ctxtcdslnomineepin.KeyPress, ctxtcdslnmguardiancity.KeyPress, ctxtcdslnmguardianaddress3.KeyPress,
        ctxtcdslnmguardianaddress2.KeyPress, ctxtcdslnmguardianaddress1.KeyPress, ctxtcdslnmguardianlastname.KeyPress, ctxtcdslnmguardianmiddlename.KeyPress,
        ctxtcdslnmguardianfirstname.KeyPress, ctxtcdslnomineecity.KeyPress, ctxtcdslnomineepan.KeyPress, ctxtcdslnomineeaddress3.KeyPress,
        ctxtcdslnomineeaddress1.KeyPress, ctxtcdslnomineelastname.KeyPress, ctxtcdslnomineemiddlename.KeyPress, ctxtcdslnomineefirstname.KeyPress,
        ctxtcdslnomineeaddress2.KeyPress, ctxtcdslnmguardianpan.KeyPress, ctxtcdsl2ndnomPhone.KeyPress, ctxtcdsl2ndnomuid.KeyPress, ctxtcdsl3rdnomPhone.KeyPress,
        ctxtcdsl3rdnomuid.KeyPress, ctxtldnomineename.KeyPress, ctxtldnomineeaddress1.KeyPress, ctxtldnomineeaddress2.KeyPress, ctxtldnomineeaddress3.KeyPress,
        ctxtldnomineepin.KeyPress, ctxtldnomineetel3.KeyPress, ctxtldnomineemobile.KeyPress, ctxtldnomineepager.KeyPress, ctxtldnomineecountry.KeyPress,
        ctxtldnomineetel2.KeyPress, ctxtldnomineetel1.KeyPress, ctxtldnomineefax.KeyPress, ctxtldnomuid.KeyPress, ctxtnsdlnomineename.KeyPress,
        ctxtnsdlnomineeaddress1.KeyPress, ctxtnsdlnomineeaddress2.KeyPress, ctxtnsdlnomineeaddress3.KeyPress, ctxtnsdl1stnomshareper.KeyPress,
        ctxtnsdl1stnomaadhaarid.KeyPress, ctxtnsdl1stnompan.KeyPress, ctxtnsdl1stnomnemailid.KeyPress, ctxtnsdl1stnomntelno.KeyPress, ctxtnsdlnomineecity.KeyPress,
        ctxtnsdlnomineepin.KeyPress, ctxtnsdl1stnomnmobileno.KeyPress, ctxtnsdl2ndnomaadhaarid.KeyPress, ctxtnsdl2ndnomnemailid.KeyPress, ctxtnsdl2ndnomname.KeyPress,
        ctxtnsdl2ndnomaddress2.KeyPress, ctxtnsdl2ndnompan.KeyPress, ctxtnsdl2ndnomaddress1.KeyPress, ctxtnsdl2ndnomshareper.KeyPress, ctxtnsdl2ndnomaddress4.KeyPress,
        ctxtnsdl2ndnomntelno.KeyPress, ctxtnsdl2ndnomaddress3.KeyPress, ctxtnsdl2ndnompincode.KeyPress, ctxtnsdl2ndnomnmobileno.KeyPress, ctxtnsdl2ndnomguarname.KeyPress,
        ctxtnsdl2ndguaraddress1.KeyPress, ctxtnsdl2ndguaraddress2.KeyPress, ctxtnsdl2ndguaraddress3.KeyPress, ctxtnsdl2ndguaraddress4.KeyPress,
        ctxtnsdl2ndguarpincode.KeyPress, ctxtnsdl2ndguaremailid.KeyPress, ctxtnsdl2ndguartelno.KeyPress, ctxtnsdl2ndguarmobileno.KeyPress,
        ctxtnsdlnmguardianname.KeyPress, ctxtnsdlnmguardianaddress1.KeyPress, ctxtnsdlnmguardianaddress2.KeyPress, ctxtnsdlnmguardianaddress3.KeyPress,
        ctxtnsdl1stguaremailid.KeyPress, ctxtnsdlnmguardianpin.KeyPress, ctxtnsdl1stguartelno.KeyPress, ctxtnsdl1stguarmobileno.KeyPress,
        ctxtldguardianname.KeyPress, ctxtldguardianaddr1.KeyPress, ctxtldguardiancountry.KeyPress, ctxtldguardianaddr3.KeyPress, ctxtldguardianaddr2.KeyPress,
        ctxtldguardianpin.KeyPress, ctxtldguardianmobile.KeyPress, ctxtldguardianfax.KeyPress, ctxtldguardianpager.KeyPress, ctxtldguardiantel2.KeyPress,
        ctxtldguardiantel3.KeyPress, ctxtldguardiantel1.KeyPress, ctxtldguruid.KeyPress, ctxtnsdl3rdnomaadhaarid.KeyPress, ctxtldshguarname.KeyPress,
        ctxtldshnomname.KeyPress, ctxtldshguarsharper.KeyPress, ctxtldshguarrelid.KeyPress, ctxtldshguaremail.KeyPress, ctxtldshguarvid.KeyPress,
        ctxtldshguaruid.KeyPress, ctxtldshguarfax.KeyPress, ctxtldshguarpager.KeyPress, ctxtldshguartel1.KeyPress, ctxtldshguartel2.KeyPress,
        ctxtldshguarmobile.KeyPress, ctxtldshguarpin.KeyPress, ctxtldshguarcity.KeyPress, ctxtldshguarcountry.KeyPress, ctxtldshguarprefix.KeyPress,
        ctxtldshguarapan.KeyPress, ctxtldshnomrelid.KeyPress, ctxtldshnomemailid.KeyPress, ctxtldshnomsharepercentage.KeyPress, ctxtldshnomvid.KeyPress,
        ctxtldshnomuid.KeyPress, ctxtldshnompager.KeyPress, ctxtldshnomfax.KeyPress, ctxtldshnommobile.KeyPress, ctxtldshnomtel1.KeyPress,
        ctxtldshnomtel2.KeyPress, ctxtldshnomtel3.KeyPress, ctxtldshnompin.KeyPress, ctxtldshnomcity.KeyPress, ctxtldshnomcountry.KeyPress,
        ctxtldshnomadd1.KeyPress, ctxtldshnomprefix.KeyPress, ctxtldshnompan.KeyPress, ctxtldthguarsharepercentage.KeyPress, ctxtldthguaruid.KeyPress,
        ctxtldthguarfax.KeyPress, ctxtldthguarpager.KeyPress, ctxtldthguartel3.KeyPress, ctxtldthguartel1.KeyPress, ctxtldthguartel2.KeyPress,
        ctxtldthguarmobile.KeyPress, ctxtldthguarpin.KeyPress, ctxtldthguarpan.KeyPress, ctxtldthguarname.KeyPress, ctxtldthnomemail.KeyPress,
        ctxtldthnomuid.KeyPress, ctxtldthnompager.KeyPress, ctxtldthnomfax.KeyPress, ctxtldthnommobile.KeyPress, ctxtldthnomtel2.KeyPress,
        ctxtldthnomtel3.KeyPress, ctxtldthnomtel1.KeyPress, ctxtldthnomcity.KeyPress, ctxtldthnomcountry.KeyPress, ctxtldthnomadd3.KeyPress,
        ctxtldthnomadd2.KeyPress, ctxtldthnomadd1.KeyPress, ctxtldthnompan.KeyPress, ctxtldthnomname.KeyPress, ctxtldthnompin.KeyPress,
        leldnomineerelation.KeyPress, leldthnomrelation.KeyPress, leldshnomrelation.KeyPress, ctxtnBalAbsLimitForIncap.KeyPress,
        ctxtnUtilAbsLimitForIncap.KeyPress, ctxtnPctLimitForIncap.KeyPress, ctxtnAbsLimitForIncap.KeyPress, ctxtcdslnomno.KeyPress, ctxtnsdlnomno.KeyPress,
        ctxtnsdlnAbsLimitForIncap.KeyPress, ctxtnsdlnPctLimitForIncap.KeyPress, ctxtnsdlnUtilAbsLimitForIncap.KeyPress, ctxtnsdlnBalAbsLimitForIncap.KeyPress
        Try
            ' A new validator is built on every key press, so it keeps no state from one key to
            ' the next.
            Dim obj As New clsValidate.CustomValidationRule
            ' sender.Properties.EditMask is resolved at run time. Appending "" turns a Nothing
            ' mask into an empty string before it reaches Validate. The other two arguments are
            ' passed as "" and False.
            If obj.Validate(sender, e.KeyChar, sender.Properties.EditMask & "", "", False) = False Then
                ' Setting KeyChar to Chr(0) drops the rejected character, so the editor never
                ' receives it.
                e.KeyChar = Chr(0)
            End If
        Catch ex As Exception
            ' Any exception, including a sender without Properties.EditMask, is passed to
            ' HandleException, and the key press goes through unchanged.
            HandleException(ex, Nothing)
        End Try
    End Sub
    ''' <summary>
    ''' Fills the CDSL nominee address boxes from the pstrn* values when the box is checked, and
    ''' clears them when it is unchecked. It is paired with chknomineepermadd, so at most one of the
    ''' two is left checked by these handlers.
    ''' </summary>
    Private Sub chknomineecorreadd_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles chknomineecorreadd.CheckedChanged
        Try
            ' GoTo lnexit jumps to the label at the end of the Try block, which skips all
            ' remaining steps without leaving the Try.
            If pblnIsCAOPEN = "" Then
                GoTo lnexit
            End If
            ' Without a nominee first name, the address is neither filled nor cleared. The check
            ' box keeps its new state even though nothing was copied.
            If (ctxtcdslnomineefirstname.Text.Trim() = "") Then
                XtraMessageBox.Show("FirstName Is Compulsory,Please Fill In Nominee Details", "Incomplete Information")
                GoTo lnexit
            End If
            If chknomineecorreadd.CheckState = CheckState.Checked Then
                ' Unchecking the partner box first matters. If it was checked, its own
                ' CheckedChanged handler runs its Else branch and blanks these same boxes. Filling
                ' afterwards means the values set below survive that clearing.
                chknomineepermadd.CheckState = CheckState.Unchecked
                'assign repective new address edit value against c address
                ctxtcdslnomineeaddress1.Text = pstrnAddress1
                ctxtcdslnomineeaddress2.Text = pstrnAddress2
                ctxtcdslnomineeaddress3.Text = pstrnAddress3
                ctxtcdslnomineecity.Text = pstrnCity
                ctxtcdslnomineepin.Text = pstrnPin
                lecdslnomineecountry.Text = pstrnCountry
                ' The state editor gets both EditValue and Text. The country editor below gets
                ' only Text in this handler.
                ctxtcdslnomineestate.EditValue = pstrnState
                ctxtcdslnomineestate.Text = pstrnState
            Else
                ' Unchecking, whether by the user or by the partner box being checked, blanks
                ' every address box this handler fills.
                ctxtcdslnomineeaddress1.Text = ""
                ctxtcdslnomineeaddress2.Text = ""
                ctxtcdslnomineeaddress3.Text = ""
                ctxtcdslnomineecity.Text = ""
                ctxtcdslnomineepin.Text = ""
                ' The country look-up's EditValue and Text are both reset, so no country row
                ' remains selected.
                lecdslnomineecountry.EditValue = ""
                lecdslnomineecountry.Text = ""
                ctxtcdslnomineestate.Text = ""
            End If
' Target of the early exits above; reaching it ends the handler normally.
lnexit:
        Catch ex As Exception
            HandleException(ex, Nothing)
        End Try
    End Sub
    ''' <summary>
    ''' Mirror of chknomineecorreadd for the same CDSL nominee boxes, but the source is the
    ''' pstrCurr* values instead of the pstrn* values.
    ''' </summary>
    Private Sub chknomineepermadd_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles chknomineepermadd.CheckedChanged
        Try
            If pblnIsCAOPEN = "" Then
                GoTo lnexit
            End If
            If (ctxtcdslnomineefirstname.Text.Trim() = "") Then
                Dim intcnfrmbox As System.Windows.Forms.DialogResult
                intcnfrmbox = XtraMessageBox.Show("FirstName Is Compulsory,Please Fill In Nominee Details", "Incomplete Information")
                GoTo lnexit
            End If
            If chknomineepermadd.CheckState = CheckState.Checked Then
                ' The correspondence box is unchecked before filling, for the same reason as in
                ' chknomineecorreadd: its clearing branch must run first so it cannot erase the
                ' values written next.
                chknomineecorreadd.CheckState = CheckState.Unchecked
                ctxtcdslnomineeaddress1.Text = pstrCurrAddress1
                ctxtcdslnomineeaddress2.Text = pstrCurrAddress2
                ctxtcdslnomineeaddress3.Text = pstrCurrAddress3
                ctxtcdslnomineecity.Text = pstrCurrCity
                ctxtcdslnomineepin.Text = pstrCurrPin
                ' Only the country Text is set here, not its EditValue.
                lecdslnomineecountry.Text = pstrCurrCountry
                ctxtcdslnomineestate.Text = pstrCurrState
                ctxtcdslnomineestate.Text = pstrCurrState
            Else
                ctxtcdslnomineeaddress1.Text = ""
                ctxtcdslnomineeaddress2.Text = ""
                ctxtcdslnomineeaddress3.Text = ""
                ctxtcdslnomineecity.Text = ""
                ctxtcdslnomineepin.Text = ""
                lecdslnomineecountry.EditValue = ""
                lecdslnomineecountry.Text = ""
                ctxtcdslnomineestate.Text = ""
            End If
lnexit:
        Catch ex As Exception
            HandleException(ex, Nothing)
        End Try
    End Sub
    ''' <summary>
    ''' Loads the country list once into pDtbCDSLCountry and then binds all six CDSL country
    ''' look-ups (nominee, 2nd and 3rd nominee, and their guardians) to it.
    ''' </summary>
    Public Sub FillCDSLLookup()
        Dim strcntryqry As String = ""
        Dim strregqry As String = ""
        ' dtr.getCountryLookup only builds the query text here, using the connection string and
        ' the debug flag. The query is run on the next step.
        strcntryqry = dtr.getCountryLookup(gstroraConstr, 1, gblndeBug)

        ' pDtbCDSLCountry must be filled before the look-ups are bound, because
        ' FillCDSLCountryLookup reads it as their data source.
        pDtbCDSLCountry = ExecuteQuery(strcntryqry, gblndeBug)
        ' All six look-ups receive the same DefaultView object of pDtbCDSLCountry, so a sort or
        ' row filter set on that view shows in every one of them.
        FillCDSLCountryLookup(lecdslnomineecountry)
        FillCDSLCountryLookup(lecdsl2ndnomcountry)
        FillCDSLCountryLookup(lecdsl3rdnomcountry)
        FillCDSLCountryLookup(lecdslnmguardiancountry)
        FillCDSLCountryLookup(lecdsl2ndnmguarcountry)
        FillCDSLCountryLookup(lecdsl3rdnmguarcountry)

    End Sub
    ''' <summary>
    ''' Configures a single LookUpEdit to show and return country names from pDtbCDSLCountry.
    ''' </summary>
    Private Sub FillCDSLCountryLookup(ByVal lkp As DevExpress.XtraEditors.LookUpEdit)
        Dim strcntryqry As String = ""
        Dim strregqry As String = ""
        Try
            With lkp
                ' Setup runs only while the look-up has no data source. A repeated call does not
                ' add a second "countryname" column, but a look-up bound earlier also stays on the
                ' view it first received, even if pDtbCDSLCountry has since been replaced.
                If .Properties.DataSource Is Nothing Then
                    .Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("countryname", 10, "Country"))
                    .Properties.DataSource = pDtbCDSLCountry.DefaultView
                    .Properties.DisplayMember = "countryname"
                    ' Display and value members are both "countryname", so EditValue is the
                    ' country name itself. This is why the address handlers can select a country
                    ' by assigning a name string to EditValue.
                    .Properties.ValueMember = "countryname"
                    .Properties.ShowPopupShadow = False
                    ' BestFit sizes the popup column to its contents, and AutoComplete completes
                    ' the typed text to the first matching country name.
                    .Properties.BestFit()
                    .Properties.SearchMode = DevExpress.XtraEditors.Controls.SearchMode.AutoComplete
                End If
            End With
        Catch ex As Exception
            HandleException(ex, Nothing)
        End Try
    End Sub
    ''' <summary>
    ''' Guardian version of chknomineecorreadd. It fills the CDSL nominee guardian address from the
    ''' pstrn* values, and requires the guardian first name rather than the nominee's.
    ''' </summary>
    Private Sub chknmguardiancorreadd_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles chknmguardiancorreadd.CheckedChanged
        Try
            If pblnIsCAOPEN = "" Then
                GoTo lnexit
            End If
            If (ctxtcdslnmguardianfirstname.Text.Trim() = "") Then
                Dim intcnfrmbox As System.Windows.Forms.DialogResult
                intcnfrmbox = XtraMessageBox.Show("FirstName Is Compulsory,Please Fill In Nominee Details", "Incomplete Information")
                GoTo lnexit
            End If
            If chknmguardiancorreadd.CheckState = CheckState.Checked Then
                ' Unchecking chknmguardianpermeadd first lets its clearing branch run before these
                ' boxes are filled.
                chknmguardianpermeadd.CheckState = CheckState.Unchecked
                'assign repective new address edit value against c address
                ctxtcdslnmguardianaddress1.Text = pstrnAddress1
                ctxtcdslnmguardianaddress2.Text = pstrnAddress2
                ctxtcdslnmguardianaddress3.Text = pstrnAddress3
                ctxtcdslnmguardiancity.Text = pstrnCity
                ctxtcdslnmguardianpin.Text = pstrnPin
                ctxtcdslnmguardianstate.Text = pstrnState
                ' Setting EditValue to the country name selects the matching look-up row, since
                ' the value member is "countryname". Text is then set to the same name.
                lecdslnmguardiancountry.EditValue = pstrnCountry
                lecdslnmguardiancountry.Text = pstrnCountry
            Else
                ctxtcdslnmguardianaddress1.Text = ""
                ctxtcdslnmguardianaddress2.Text = ""
                ctxtcdslnmguardianaddress3.Text = ""
                ctxtcdslnmguardiancity.Text = ""
                ctxtcdslnmguardianpin.Text = ""
                ctxtcdslnmguardianstate.Text = ""
                lecdslnmguardiancountry.EditValue = ""
                lecdslnmguardiancountry.Text = ""
            End If
lnexit:
        Catch ex As Exception
            HandleException(ex, Nothing)
        End Try
    End Sub
    ''' <summary>
    ''' Guardian version of chknomineepermadd. It copies the pstrCurr* values into the guardian
    ''' address boxes and keeps chknmguardiancorreadd unchecked.
    ''' </summary>
    Private Sub chknmguardianpermeadd_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles chknmguardianpermeadd.CheckedChanged
        Try
            If pblnIsCAOPEN = "" Then
                GoTo lnexit
            End If
            If (ctxtcdslnmguardianfirstname.Text.Trim() = "") Then
                Dim intcnfrmbox As System.Windows.Forms.DialogResult
                intcnfrmbox = XtraMessageBox.Show("FirstName Is Compulsory,Please Fill In Nominee Details", "Incomplete Information")
                GoTo lnexit
            End If
            If chknmguardianpermeadd.CheckState = CheckState.Checked Then
                ' Same ordering as the other pairs: the partner is unchecked and cleared first,
                ' then the fields are filled.
                chknmguardiancorreadd.CheckState = CheckState.Unchecked
                ctxtcdslnmguardianaddress1.Text = pstrCurrAddress1
                ctxtcdslnmguardianaddress2.Text = pstrCurrAddress2
                ctxtcdslnmguardianaddress3.Text = pstrCurrAddress3
                ctxtcdslnmguardiancity.Text = pstrCurrCity
                ctxtcdslnmguardianpin.Text = pstrCurrPin
                ctxtcdslnmguardianstate.Text = pstrCurrState
                lecdslnmguardiancountry.EditValue = pstrCurrCountry
                lecdslnmguardiancountry.Text = pstrCurrCountry
            Else
                ' Clearing covers the state box and both the EditValue and Text of the country
                ' look-up.
                ctxtcdslnmguardianaddress1.Text = ""
                ctxtcdslnmguardianaddress2.Text = ""
                ctxtcdslnmguardianaddress3.Text = ""
                ctxtcdslnmguardiancity.Text = ""
                ctxtcdslnmguardianpin.Text = ""
                ctxtcdslnmguardianstate.Text = ""
                lecdslnmguardiancountry.EditValue = ""
                lecdslnmguardiancountry.Text = ""
            End If
lnexit:
        Catch ex As Exception
            HandleException(ex, Nothing)
        End Try
    End Sub
    ''' <summary>
    ''' Fills the CDSL 2nd nominee address from the pstrn* values, gated on ctxtcdsl2ndnomfirstname.
    ''' It is paired with chkcdsl2ndnomperadd.
    ''' </summary>
    Private Sub chkcdsl2ndnomcorreadd_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles chkcdsl2ndnomcorreadd.CheckedChanged
        Try
            If pblnIsCAOPEN = "" Then
                GoTo lnexit
            End If
            If (ctxtcdsl2ndnomfirstname.Text.Trim() = "") Then
                Dim intcnfrmbox As System.Windows.Forms.DialogResult
                intcnfrmbox = XtraMessageBox.Show("FirstName Is Compulsory,Please Fill In Nominee Details", "Incomplete Information")
                GoTo lnexit
            End If
            If chkcdsl2ndnomcorreadd.CheckState = CheckState.Checked Then
                'assign repective new address edit value against c address
                chkcdsl2ndnomperadd.CheckState = CheckState.Unchecked
                ' These writes come after the partner box was unchecked on the previous line, so
                ' that box's clearing branch has already run and cannot erase them.
                ctxtcdsl2ndnomaddress1.Text = pstrnAddress1
                ctxtcdsl2ndnomaddress2.Text = pstrnAddress2
                ctxtcdsl2ndnomaddress3.Text = pstrnAddress3
                ctxtcdsl2ndnomcity.Text = pstrnCity
                ctxtcdsl2ndnompin.Text = pstrnPin
                ctxtcdsl2ndnomstate.Text = pstrnState
                lecdsl2ndnomcountry.EditValue = pstrnCountry
                lecdsl2ndnomcountry.Text = pstrnCountry
            Else
                ' Unchecking blanks the 2nd nominee address boxes, including the country's
                ' EditValue and Text.
                ctxtcdsl2ndnomaddress1.Text = ""
                ctxtcdsl2ndnomaddress2.Text = ""
                ctxtcdsl2ndnomaddress3.Text = ""
                ctxtcdsl2ndnomcity.Text = ""
                ctxtcdsl2ndnompin.Text = ""
                ctxtcdsl2ndnomstate.Text = ""
                lecdsl2ndnomcountry.EditValue = ""
                lecdsl2ndnomcountry.Text = ""
            End If
lnexit:
        Catch ex As Exception
            HandleException(ex, Nothing)
        End Try
    End Sub
    ''' <summary>
    ''' Despite its name, this handles chkcdsl2ndnomperadd. It fills the same 2nd nominee boxes as
    ''' chkcdsl2ndnomcorreadd, but from the pstrCurr* values.
    ''' </summary>
    Private Sub chkcdsl2ndnomdtperadd_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles chkcdsl2ndnomperadd.CheckedChanged
        Try
            If pblnIsCAOPEN = "" Then
                GoTo lnexit
            End If
            If (ctxtcdsl2ndnomfirstname.Text.Trim() = "") Then
                XtraMessageBox.Show("FirstName Is Compulsory,Please Fill In Nominee Details", "Incomplete Information")
                GoTo lnexit
            End If
            If chkcdsl2ndnomperadd.CheckState = CheckState.Checked Then
                ' Unchecking chkcdsl2ndnomcorreadd first means that, if it was checked, its Else
                ' branch clears these boxes before they are filled below.
                chkcdsl2ndnomcorreadd.CheckState = CheckState.Unchecked
                ctxtcdsl2ndnomaddress1.Text = pstrCurrAddress1
                ctxtcdsl2ndnomaddress2.Text = pstrCurrAddress2
                ctxtcdsl2ndnomaddress3.Text = pstrCurrAddress3
                ctxtcdsl2ndnomcity.Text = pstrCurrCity
                ctxtcdsl2ndnompin.Text = pstrCurrPin
                ctxtcdsl2ndnomstate.Text = pstrCurrState
                lecdsl2ndnomcountry.EditValue = pstrCurrCountry
                lecdsl2ndnomcountry.Text = pstrCurrCountry
            Else
                ' Blanking here also runs when chkcdsl2ndnomcorreadd gets checked and unchecks
                ' this box.
                ctxtcdsl2ndnomaddress1.Text = ""
                ctxtcdsl2ndnomaddress2.Text = ""
                ctxtcdsl2ndnomaddress3.Text = ""
                ctxtcdsl2ndnomcity.Text = ""
                ctxtcdsl2ndnompin.Text = ""
                ctxtcdsl2ndnomstate.Text = ""
                lecdsl2ndnomcountry.EditValue = ""
                lecdsl2ndnomcountry.Text = ""
            End If
lnexit:
        Catch ex As Exception
            HandleException(ex, Nothing)
        End Try
    End Sub
End Class
