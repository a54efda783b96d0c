' Fetches one client's depository record for the client code in ctxtclientcode and the form's
' dpidvalue, and turns the returned string into a DataTable through ldcommonfunctionHT. It then
' copies the first row, by fixed column index, into the nominee and guardian controls for up to
' three nominees. The class field dtnsdldetails holds that table while the controls are filled and
' is cleared after a successful fill. Identity values such as PAN, mobile, email and Aadhaar go
' through BindCombo for their displayed text, and each raw value is kept in the control's
' AccessibleDescription. Option Compare Text makes the string comparisons below case-insensitive.
Option Compare Text

Partial Public Class frmNomineeDetails
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Fills the form from the first row only and reads column indexes up to 421, so the table
    ''' needs at least 422 columns or the inner Catch fires partway through. An empty table leaves
    ''' every control as it was.
    ''' </summary>
    Private Sub getnsdldetailsnominee(ByVal nomineedetails As String)
        Dim colno As Integer = 0, strembatnnsdl As String = "", strembatnnsdlnri As String = ""
        Dim dtnsdlquerynri As DataTable
        Dim objcommon As New LDcommonFunctions
        ' Captured once at entry, so both the second and the third nominee minor checks compare
        ' against the same instant.
        Dim dttodaydate As DateTime = DateTime.Now
        ' Reused for the second and then the third nominee, and overwritten before each use.
        Dim nomineedob As DateTime, nominoecheckdt As DateTime
        Dim dtnsdlquery As DataTable
        Try
            ' The returned value is forced to String with CStr before conversion. The client code
            ' is passed as the control's current text and dpidvalue as a string, and both
            ' constants are passed through unchanged.
            strembatnnsdl = CStr(objcommonfunctions.getnsdlclientdetails(PreviousConstants.constrstNDSLToChar, 4, ctxtclientcode.Text, CStr(dpidvalue), PreviousConstants.constTransaction2))
            ' The parsed table is stored in the class field, and dtnsdlquery on the next line
            ' refers to the same DataTable object rather than a copy, so reads through either name
            ' see the same rows.
            dtnsdldetails = ldcommonfunctionHT(strembatnnsdl, PreviousConstants.constTransaction2)
            dtnsdlquery = dtnsdldetails

            ' Only a Nothing result is screened here; a table with no rows falls to the Exit Sub
            ' in the Else branch.
            If dtnsdldetails IsNot Nothing Then
                If dtnsdlquery.Rows.Count > 0 Then
                    ' The inner handler reports any failure during the fill and exits at once.
                    ' Controls set before the failing column keep their new values, and
                    ' dtnsdldetails is not cleared on that path.
                    Try
                        ctxtnsdlnmguardianname.Text = dtnsdlquery.Rows(0)(42).ToString.Trim
                        ctxtnsdlnmguardianaddress1.Text = dtnsdlquery.Rows(0)(43).ToString.Trim
                        ctxtnsdlnmguardianaddress2.Text = dtnsdlquery.Rows(0)(44).ToString.Trim
                        ctxtnsdlnmguardianaddress3.Text = dtnsdlquery.Rows(0)(45).ToString.Trim
                        ctxtnsdlnmguardiancity.Text = dtnsdlquery.Rows(0)(46).ToString.Trim
                        ctxtnsdlnmguardianpin.Text = dtnsdlquery.Rows(0)(47).ToString.Trim

                        ctxtnsdlnomineename.Text = dtnsdlquery.Rows(0)(5).ToString.Trim
                        ctxtnsdlnomineeaddress1.Text = dtnsdlquery.Rows(0)(6).ToString.Trim
                        ctxtnsdlnomineeaddress2.Text = dtnsdlquery.Rows(0)(7).ToString.Trim
                        ctxtnsdlnomineeaddress3.Text = dtnsdlquery.Rows(0)(8).ToString.Trim
                        ctxtnsdlnomineecity.Text = dtnsdlquery.Rows(0)(48).ToString.Trim
                        ctxtnsdlnomineepin.Text = dtnsdlquery.Rows(0)(49).ToString.Trim

                        ' Each of these three controls gets both Text and EditValue from the same
                        ' trimmed column, so what the control shows and the value it holds start
                        ' out identical.
                        lefhnsldincap.Text = dtnsdlquery.Rows(0)(369).ToString.Trim
                        Me.lefhnsldincap.EditValue = dtnsdlquery.Rows(0)(369).ToString.Trim
                        leshnsdlincap.Text = dtnsdlquery.Rows(0)(414).ToString.Trim
                        Me.leshnsdlincap.EditValue = dtnsdlquery.Rows(0)(414).ToString.Trim
                        lethcdslincap.Text = dtnsdlquery.Rows(0)(415).ToString.Trim
                        Me.lethcdslincap.EditValue = dtnsdlquery.Rows(0)(415).ToString.Trim

                        ' DBNull is tested before CDate because CDate on DBNull.Value throws
                        ' InvalidCastException. A null date blanks the editor instead of leaving
                        ' the previous client's date.
                        If IsDBNull(dtnsdlquery.Rows(0)(50)) Then
                            ddpnsdlnmguardianDOB.Text = ""
                        Else
                            ddpnsdlnmguardianDOB.DateTime = CDate(dtnsdlquery.Rows(0)(50))
                        End If


                        If IsDBNull(dtnsdlquery.Rows(0)(51)) Then
                            ddpnsdlnomineeDOB.Text = ""
                        Else
                            ddpnsdlnomineeDOB.DateTime = CDate(dtnsdlquery.Rows(0)(51))
                        End If


                        ' Under Option Compare Text this match ignores case. Any other value,
                        ' including a DBNull that ToString turns into an empty string, unchecks
                        ' the first nominee's minor box.
                        If dtnsdlquery.Rows(0)(52).ToString = PreviousConstants.ConstVarY Then
                            chknsdlnomineeminor.CheckState = CheckState.Checked
                        Else
                            chknsdlnomineeminor.CheckState = CheckState.Unchecked
                        End If

                        ctxtnsdlnmdrivinglic.Text = dtnsdlquery.Rows(0)(364).ToString.Trim
                        ctxtnsdlnmpassport.Text = dtnsdlquery.Rows(0)(365).ToString.Trim

                        ctxtnsdl2ndnomname.Text = dtnsdlquery.Rows(0)(112).ToString.Trim
                        ctxtnsdl3rdnomname.Text = dtnsdlquery.Rows(0)(113).ToString.Trim
                        ctxtnsdl1stnomshareper.Text = dtnsdlquery.Rows(0)(114).ToString.Trim
                        ctxtnsdl2ndnomshareper.Text = dtnsdlquery.Rows(0)(115).ToString.Trim
                        ctxtnsdl3rdnomshareper.Text = dtnsdlquery.Rows(0)(116).ToString.Trim


                        ' BindCombo's "dropdown" result becomes the visible text, while the next
                        ' line keeps the unaltered trimmed column value in AccessibleDescription.
                        ' Code that needs the stored value can read it there whatever BindCombo
                        ' displays.
                        ctxtnsdl1stnompan.Text = BindCombo("dropdown", dtnsdlquery.Rows(0)(117).ToString.Trim)
                        ctxtnsdl1stnompan.Properties.AccessibleDescription = dtnsdlquery.Rows(0)(117).ToString.Trim
                        ctxtnsdl2ndnompan.Text = BindCombo("dropdown", dtnsdlquery.Rows(0)(118).ToString.Trim)
                        ctxtnsdl2ndnompan.Properties.AccessibleDescription = dtnsdlquery.Rows(0)(118).ToString.Trim
                        ctxtnsdl3rdnompan.Text = BindCombo("dropdown", dtnsdlquery.Rows(0)(119).ToString.Trim)
                        ctxtnsdl3rdnompan.Properties.AccessibleDescription = dtnsdlquery.Rows(0)(119).ToString.Trim

                        ctxtnsdl2ndnomaddress1.Text = dtnsdlquery.Rows(0)(121).ToString.Trim
                        ctxtnsdl2ndnomaddress2.Text = dtnsdlquery.Rows(0)(122).ToString.Trim
                        ctxtnsdl2ndnomaddress3.Text = dtnsdlquery.Rows(0)(123).ToString.Trim
                        ctxtnsdl2ndnomaddress4.Text = dtnsdlquery.Rows(0)(124).ToString.Trim
                        ctxtnsdl2ndnompincode.Text = dtnsdlquery.Rows(0)(125).ToString.Trim

                        ctxtnsdl3rdnomaddress1.Text = dtnsdlquery.Rows(0)(127).ToString.Trim
                        ctxtnsdl3rdnomaddress2.Text = dtnsdlquery.Rows(0)(128).ToString.Trim
                        ctxtnsdl3rdnomaddress3.Text = dtnsdlquery.Rows(0)(129).ToString.Trim
                        ctxtnsdl3rdnomaddress4.Text = dtnsdlquery.Rows(0)(130).ToString.Trim
                        ctxtnsdl3rdnompincode.Text = dtnsdlquery.Rows(0)(131).ToString.Trim

                        ctxtnsdl1stnomnmobileno.Text = BindCombo("dropdown", dtnsdlquery.Rows(0)(133).ToString.Trim)
                        ctxtnsdl1stnomnmobileno.Properties.AccessibleDescription = dtnsdlquery.Rows(0)(133).ToString.Trim
                        ctxtnsdl2ndnomnmobileno.Text = BindCombo("dropdown", dtnsdlquery.Rows(0)(134).ToString.Trim)
                        ctxtnsdl2ndnomnmobileno.Properties.AccessibleDescription = dtnsdlquery.Rows(0)(134).ToString.Trim
                        ctxtnsdl3rdnomnmobileno.Text = BindCombo("dropdown", dtnsdlquery.Rows(0)(135).ToString.Trim)
                        ctxtnsdl3rdnomnmobileno.Properties.AccessibleDescription = dtnsdlquery.Rows(0)(135).ToString.Trim

                        ' The first nominee's phone number is copied as plain text and does not go
                        ' through BindCombo, unlike the mobile and email fields around it.
                        ctxtnsdl1stnomntelno.Text = dtnsdlquery.Rows(0)(132).ToString.Trim
                        ctxtnsdl1stnomnemailid.Text = BindCombo("dropdown", dtnsdlquery.Rows(0)(136).ToString.Trim)
                        ctxtnsdl1stnomnemailid.Properties.AccessibleDescription = dtnsdlquery.Rows(0)(136).ToString.Trim
                        ctxtnsdl2ndnomnemailid.Text = BindCombo("dropdown", dtnsdlquery.Rows(0)(137).ToString.Trim)
                        ctxtnsdl2ndnomnemailid.Properties.AccessibleDescription = dtnsdlquery.Rows(0)(137).ToString.Trim
                        ctxtnsdl3rdnomnemailid.Text = BindCombo("dropdown", dtnsdlquery.Rows(0)(138).ToString.Trim)
                        ctxtnsdl3rdnomnemailid.Properties.AccessibleDescription = dtnsdlquery.Rows(0)(138).ToString.Trim

                        ctxtnsdl2ndnmdrivinglic.Text = dtnsdlquery.Rows(0)(153).ToString.Trim
                        ctxtnsdl2ndnmpassportno.Text = dtnsdlquery.Rows(0)(154).ToString.Trim
                        ctxtnsdl3rdnmDrivinglic.Text = dtnsdlquery.Rows(0)(155).ToString.Trim
                        ctxtnsdl3rdnmpassportno.Text = dtnsdlquery.Rows(0)(156).ToString.Trim

                        ctxtnsdl2ndnomntelno.Text = dtnsdlquery.Rows(0)(139).ToString.Trim
                        ctxtnsdl3rdnomntelno.Text = dtnsdlquery.Rows(0)(140).ToString.Trim

                        ctxtnsdl2ndnomguarname.Text = dtnsdlquery.Rows(0)(142).ToString.Trim
                        ctxtnsdl3rdnomguarname.Text = dtnsdlquery.Rows(0)(143).ToString.Trim

                        ctxtnsdl2ndguaraddress1.Text = dtnsdlquery.Rows(0)(145).ToString.Trim
                        ctxtnsdl2ndguaraddress2.Text = dtnsdlquery.Rows(0)(146).ToString.Trim
                        ctxtnsdl2ndguaraddress3.Text = dtnsdlquery.Rows(0)(147).ToString.Trim
                        ctxtnsdl2ndguaraddress4.Text = dtnsdlquery.Rows(0)(148).ToString.Trim
                        ctxtnsdl2ndguarpincode.Text = dtnsdlquery.Rows(0)(149).ToString.Trim

                        ctxtnsdl3rdguaraddress1.Text = dtnsdlquery.Rows(0)(151).ToString.Trim
                        ctxtnsdl3rdguaraddress2.Text = dtnsdlquery.Rows(0)(152).ToString.Trim
                        ctxtnsdl3rdguaraddress3.Text = dtnsdlquery.Rows(0)(153).ToString.Trim
                        ctxtnsdl3rdguaraddress4.Text = dtnsdlquery.Rows(0)(154).ToString.Trim
                        ctxtnsdl3rdguarpincode.Text = dtnsdlquery.Rows(0)(155).ToString.Trim

                        ctxtnsdl2ndguarmobileno.Text = BindCombo("dropdown", dtnsdlquery.Rows(0)(157).ToString.Trim)
                        ctxtnsdl2ndguarmobileno.Properties.AccessibleDescription = dtnsdlquery.Rows(0)(157).ToString.Trim
                        ctxtnsdl3rdguarmobileno.Text = BindCombo("dropdown", dtnsdlquery.Rows(0)(158).ToString.Trim)
                        ctxtnsdl3rdguarmobileno.Properties.AccessibleDescription = dtnsdlquery.Rows(0)(158).ToString.Trim

                        ctxtnsdl1stguarmobileno.Text = BindCombo("dropdown", dtnsdlquery.Rows(0)(156).ToString.Trim)
                        ctxtnsdl1stguarmobileno.Properties.AccessibleDescription = dtnsdlquery.Rows(0)(156).ToString.Trim

                        ctxtnsdl1stguaremailid.Text = BindCombo("dropdown", dtnsdlquery.Rows(0)(159).ToString.Trim)
                        ctxtnsdl1stguaremailid.Properties.AccessibleDescription = dtnsdlquery.Rows(0)(159).ToString.Trim
                        ctxtnsdl2ndguaremailid.Text = BindCombo("dropdown", dtnsdlquery.Rows(0)(160).ToString.Trim)
                        ctxtnsdl2ndguaremailid.Properties.AccessibleDescription = dtnsdlquery.Rows(0)(160).ToString.Trim
                        ctxtnsdl3rdguaremailid.Text = BindCombo("dropdown", dtnsdlquery.Rows(0)(161).ToString.Trim)
                        ctxtnsdl3rdguaremailid.Properties.AccessibleDescription = dtnsdlquery.Rows(0)(161).ToString.Trim


                        ' These guardian phone fields read columns that earlier assignments in
                        ' this block also read, so each of these controls shows the same raw
                        ' column value as the earlier control that used that index.
                        ctxtnsdl1stguartelno.Text = dtnsdlquery.Rows(0)(149).ToString.Trim
                        ctxtnsdl2ndguartelno.Text = dtnsdlquery.Rows(0)(150).ToString.Trim
                        ctxtnsdl3rdguartelno.Text = dtnsdlquery.Rows(0)(151).ToString.Trim

                        ' AccessibleDescription here takes the column value without Trim, whereas
                        ' the Text goes through BindCombo in "dropdownmaskpassword" mode using the
                        ' trimmed value. The stored and displayed inputs can therefore differ by
                        ' surrounding spaces.
                        ctxtnsdl1stnomaadhaarid.Properties.AccessibleDescription = dtnsdlquery.Rows(0)(416).ToString
                        ctxtnsdl1stnomaadhaarid.Text = BindCombo("dropdownmaskpassword", dtnsdlquery.Rows(0)(416).ToString.Trim)
                        ctxtnsdl2ndnomaadhaarid.Properties.AccessibleDescription = dtnsdlquery.Rows(0)(417).ToString
                        ctxtnsdl2ndnomaadhaarid.Text = BindCombo("dropdownmaskpassword", dtnsdlquery.Rows(0)(417).ToString.Trim)
                        ctxtnsdl3rdnomaadhaarid.Properties.AccessibleDescription = dtnsdlquery.Rows(0)(418).ToString
                        ctxtnsdl3rdnomaadhaarid.Text = BindCombo("dropdownmaskpassword", dtnsdlquery.Rows(0)(418).ToString.Trim)

                        ' Only EditValue is set for the three relation lookups, so the control
                        ' derives its display from that value.
                        Me.lensdlfhrelation.EditValue = dtnsdlquery.Rows(0)(419).ToString.Trim
                        Me.lensdlshrelation.EditValue = dtnsdlquery.Rows(0)(420).ToString.Trim
                        Me.lensdlthrelation.EditValue = dtnsdlquery.Rows(0)(421).ToString.Trim

                        ' The second nominee's date of birth must be loaded before the minor check
                        ' below, because that check reads the editor's Text rather than the
                        ' column.
                        If IsDBNull(dtnsdlquery.Rows(0)(122)) Then
                            ddpnsdl2ndminornomdob.Text = ""
                        Else
                            ddpnsdl2ndminornomdob.DateTime = CDate(dtnsdlquery.Rows(0)(122))
                        End If

                        ' The minor flag is recalculated only when a date is present. When the
                        ' date is blank, the checkbox is cleared.
                        If ddpnsdl2ndminornomdob.Text <> "" Then
                            ' CDate parses the editor's displayed text using the current culture,
                            ' so the check relies on that text parsing back to the same date it
                            ' shows.
                            nomineedob = CDate(ddpnsdl2ndminornomdob.Text)
                            ' Adding 216 months gives the date the nominee turns 18. For example,
                            ' a birth date 17 years and 11 months before now plus 216 months lands
                            ' one month in the future, so the box is checked.
                            nominoecheckdt = nomineedob.AddMonths(216)
                            ' The test is strict: a nominee whose eighteenth birthday falls
                            ' exactly at or before the captured current time counts as not a
                            ' minor.
                            If nominoecheckdt > dttodaydate Then
                                chknsdl2ndnomminorflag.CheckState = CheckState.Checked
                            Else
                                chknsdl2ndnomminorflag.CheckState = CheckState.Unchecked
                            End If
                        Else
                            chknsdl2ndnomminorflag.CheckState = CheckState.Unchecked
                        End If

                        If IsDBNull(dtnsdlquery.Rows(0)(123)) Then
                            ddpnsdl3rdminornomdob.Text = ""
                        Else
                            ddpnsdl3rdminornomdob.DateTime = CDate(dtnsdlquery.Rows(0)(123))
                        End If

                        ' This is the same 216-month rule as for the second nominee, applied to
                        ' the third nominee's editor. A blank date also unchecks the box here.
                        If ddpnsdl3rdminornomdob.Text <> "" Then
                            nomineedob = CDate(ddpnsdl3rdminornomdob.Text)
                            nominoecheckdt = nomineedob.AddMonths(216)
                            If nominoecheckdt > dttodaydate Then
                                chknsdl3rdnomminorflag.CheckState = CheckState.Checked
                            Else
                                chknsdl3rdnomminorflag.CheckState = CheckState.Unchecked
                            End If
                        Else
                            chknsdl3rdnomminorflag.CheckState = CheckState.Unchecked
                        End If
                        ' These relation ID fields reuse column indexes that the address block
                        ' above already read, so they show the same raw values as those address
                        ' controls.
                        ctxtnsdl1stnomrelid.Text = dtnsdlquery.Rows(0)(124).ToString.Trim
                        ctxtnsdl2ndnomRelId.Text = dtnsdlquery.Rows(0)(125).ToString.Trim
                        ctxtnsdl3rdnomRelid.Text = dtnsdlquery.Rows(0)(126).ToString.Trim


                        ctxtnsdl1stnomVID.Text = dtnsdlquery.Rows(0)(167).ToString.Trim
                        ctxtnsdl2ndnomVID.Text = dtnsdlquery.Rows(0)(168).ToString.Trim
                        ctxtnsdl3rdnomVID.Text = dtnsdlquery.Rows(0)(169).ToString.Trim

                        ctxtnsdl1stguarRelId.Text = dtnsdlquery.Rows(0)(157).ToString.Trim
                        ctxtnsdl2ndguarRelId.Text = dtnsdlquery.Rows(0)(158).ToString.Trim
                        ctxtnsdl3rdguarRelId.Text = dtnsdlquery.Rows(0)(159).ToString.Trim

                        ' Guardian PANs follow the same display/raw split as the nominee PANs:
                        ' BindCombo output goes to Text and the trimmed raw value goes to
                        ' AccessibleDescription.
                        ctxtnsdl1stguarPAN.Text = BindCombo("dropdown", dtnsdlquery.Rows(0)(160).ToString.Trim)
                        ctxtnsdl1stguarPAN.Properties.AccessibleDescription = dtnsdlquery.Rows(0)(160).ToString.Trim
                        ctxtnsdl2ndguarPan.Text = BindCombo("dropdown", dtnsdlquery.Rows(0)(161).ToString.Trim)
                        ctxtnsdl2ndguarPan.Properties.AccessibleDescription = dtnsdlquery.Rows(0)(161).ToString.Trim
                        ctxtnsdl3rdguarPan.Text = BindCombo("dropdown", dtnsdlquery.Rows(0)(162).ToString.Trim)
                        ctxtnsdl3rdguarPan.Properties.AccessibleDescription = dtnsdlquery.Rows(0)(162).ToString.Trim
                        ' The shared table is released only after every control has been filled.
                        ' An exception above skips this line and leaves the field holding the
                        ' record.
                        dtnsdldetails = Nothing
                    Catch ex As Exception
                        ' Exit Sub here also skips the outer cleanup of dtnsdlquery, so the local
                        ' keeps its reference until the method returns.
                        ErrorException(ex, Nothing)
                        Exit Sub
                    End Try
                Else
                    ' No rows means nothing is cleared or overwritten, so the controls keep
                    ' whatever the previous load left in them.
                    Exit Sub
                End If
            Else
            End If
            ' Reached after a complete fill or when the conversion returned Nothing. It drops the
            ' local reference to the same table the field pointed to.
            dtnsdlquery = Nothing
        Catch ex As Exception
            ' Covers failures in the fetch and in the conversion to a DataTable, which happen
            ' before the inner handler takes over for the row fill.
            ErrorException(ex, Nothing)
        End Try
    End Sub

End Class
