' Loads up to three nominee records for the current client and copies each one into its own
' nominee-and-guardian editor control on this form. Each of the three slots is fetched as a pair:
' the backend is called once with a first argument of 1 and once with 2, and each reply string is
' parsed into a DataTable. Only the second table of the pair decides whether the slot is filled.
' When it has rows, its first row fills the slot's control, the slot's flag is set, and both
' tables go to CopyNomineeDataRowtoVendorGridRow. Slots 2 and 3 are also placed on their own tabs,
' while slot 1's control is used where it already sits. Option Compare Text makes the string
' equality tests below textual rather than binary, though the "1" flag checks compare the same
' either way.
Option Compare Text

Partial Public Class frmREKYCdetails
    Inherits DevExpress.XtraEditors.XtraForm

#Region "PRIVATE SUB"

    ''' <summary>
    ''' Runs the three slot loads in a fixed order: 1, then 2, then 3. Everything shares one Try, so
    ''' an exception in any step skips the rest. For example, a failure while filling slot 2 leaves
    ''' slot 1 filled, slot 2 partly filled and slot 3 untouched, and the user sees an error dialog.
    ''' </summary>
    Sub showNomineedetails()
        Try

            ' One buffer holds each backend reply in turn, and each reply is parsed before the
            ' next call replaces it.
            Dim strDataString As String = ""
            ' Passed unchanged to every parse call in this method, so all six parses get the same
            ' flag argument.
            Dim strFlagValue As String = ""
            ' The six tables form three pairs, one pair per nominee slot. In each pair, the table
            ' from call kind 1 is only handed to CopyNomineeDataRowtoVendorGridRow, and the table
            ' from kind 2 feeds the on-screen fields.
            Dim dtnomineedetails As New DataTable
            Dim dtnomineedetails1 As New DataTable
            Dim dtnomineedetails2 As New DataTable
            Dim dtnomineedetails12nd As New DataTable
            Dim dtnomineedetails3rd As New DataTable
            Dim dtnomineedetails23rd As New DataTable
            ' Slot 1, kind 1. The first argument picks the kind, and the value just before
            ' mncommonDataMode picks the slot (1, 2 or 3). Concatenating with "" turns the client,
            ' user and firm values into strings before they are passed.
            strDataString = m_clsRekycdetails.showNomineedetails(1, "" & mncommonclientnumber & "", "" & mcCommonUserID & "", "" & mccommonFirmNumber & "", "" & mcfirmnumber & "", 1, mncommonDataMode)
            ' Splits the reply into rows and columns using the shared return and column
            ' delimiters. The same parse flag and data mode are used as in every other call here.
            dtnomineedetails = m_clsFunctions.fnSelectdatatableformstring(strDataString, strRETURN_DELIMITER, strCOL_DELIMITER, mncommonParseFlags(0), strFlagValue, mncommonDataMode)


            strDataString = ""
            ' Slot 1, kind 2. These are the same identifiers as the call above, with only the
            ' first argument changed to 2.
            strDataString = m_clsRekycdetails.showNomineedetails(2, "" & mncommonclientnumber & "", "" & mcCommonUserID & "", "" & mccommonFirmNumber & "", "" & mcfirmnumber & "", 1, mncommonDataMode)
            dtnomineedetails1 = m_clsFunctions.fnSelectdatatableformstring(strDataString, strRETURN_DELIMITER, strCOL_DELIMITER, mncommonParseFlags(0), strFlagValue, mncommonDataMode)

            ' Both tests must pass before anything is written. If the table is Nothing or has no
            ' rows, slot 1's control keeps whatever it held before and NomineeFlag1 is not
            ' touched.
            If Not dtnomineedetails1 Is Nothing Then
                If dtnomineedetails1.Rows.Count > 0 Then
                    ' This is set only to True here and nothing in this method clears it, so a
                    ' slot that loaded on an earlier call stays flagged.
                    NomineeFlag1 = True
                    ' Only row 0 is read, so any extra rows the backend returns are ignored. Each
                    ' column name constant must exist in the parsed table, or the indexer throws
                    ' and control jumps to the Catch.
                    lousrAcEkycNomGuardian.ctxtNomFname.Text = dtnomineedetails1.Rows(0)(NOMFNAME).ToString
                    lousrAcEkycNomGuardian.ctxtNomMname.Text = dtnomineedetails1.Rows(0)(NOMMNAME).ToString
                    lousrAcEkycNomGuardian.ctxtNomLname.Text = dtnomineedetails1.Rows(0)(NOMLNAME).ToString
                    lousrAcEkycNomGuardian.ctxtNomAdd1.Text = dtnomineedetails1.Rows(0)(NOMADD1).ToString
                    lousrAcEkycNomGuardian.ctxtNomAdd2.Text = dtnomineedetails1.Rows(0)(NOMADD2).ToString
                    lousrAcEkycNomGuardian.ctxtNomAdd3.Text = dtnomineedetails1.Rows(0)(NOMADD3).ToString
                    lousrAcEkycNomGuardian.ctxtNomCity.Text = dtnomineedetails1.Rows(0)(NOMCITY).ToString
                    lousrAcEkycNomGuardian.ctxtNomPin.Text = dtnomineedetails1.Rows(0)(NOMPIN).ToString
                    lousrAcEkycNomGuardian.ctxtNomState.Text = dtnomineedetails1.Rows(0)(NOMSTATE).ToString
                    ' The lookup editor gets the stored code as a string. What it displays depends
                    ' on that code matching a key in the lookup's own data source.
                    lousrAcEkycNomGuardian.leNomCountry.EditValue = dtnomineedetails1.Rows(0)(NOMCOUNTRY).ToString
                    lousrAcEkycNomGuardian.ctxtNomPhone.Text = dtnomineedetails1.Rows(0)(NOMPHNO).ToString
                    lousrAcEkycNomGuardian.ctxtNomPan.Text = dtnomineedetails1.Rows(0)(NOMPAN).ToString
                    lousrAcEkycNomGuardian.ctxtNomEmail.Text = dtnomineedetails1.Rows(0)(NOMEMAIL).ToString
                    lousrAcEkycNomGuardian.ctxtNomUid.Text = dtnomineedetails1.Rows(0)(NOMUID).ToString
                    ' A check box is ticked only when the cell text is exactly "1". An empty or
                    ' null cell, or any other text such as "0" or "Y", leaves it unticked. The
                    ' same rule applies to every flag below.
                    If dtnomineedetails1.Rows(0)(NOMISMINOR).ToString = "1" Then
                        lousrAcEkycNomGuardian.chkMinor.Checked = True
                    Else
                        lousrAcEkycNomGuardian.chkMinor.Checked = False
                    End If
                    If dtnomineedetails1.Rows(0)(NOMVERIFYFLAG).ToString = "1" Then
                        lousrAcEkycNomGuardian.chkNomVerificationflag.Checked = True
                    Else
                        lousrAcEkycNomGuardian.chkNomVerificationflag.Checked = False
                    End If

                    ' Both the proof code and its description come straight from the row. The
                    ' lookup is set from the code column and the text box from the description
                    ' column, so they can disagree if the data does.
                    lousrAcEkycNomGuardian.leNomProofID.EditValue = dtnomineedetails1.Rows(0)(NOMPROOFIDCODE).ToString
                    lousrAcEkycNomGuardian.ctxtproofiddesc.Text = dtnomineedetails1.Rows(0)(NOMPROOFID).ToString
                    ' The consent and opt-out boxes are set independently from two separate
                    ' columns. This method does not stop both from being ticked at once.
                    If dtnomineedetails1.Rows(0)(CONSENTOBTAINED).ToString = "1" Then
                        lousrAcEkycNomGuardian.chknomineeobtain.Checked = True
                    Else
                        lousrAcEkycNomGuardian.chknomineeobtain.Checked = False
                    End If
                    If dtnomineedetails1.Rows(0)(NOMINEEERCDOPTOUT).ToString = "1" Then
                        lousrAcEkycNomGuardian.chknomineeoptout.Checked = True
                    Else
                        lousrAcEkycNomGuardian.chknomineeoptout.Checked = False
                    End If
                    ' The share percentage is copied as raw text, and no numeric check or total
                    ' across slots is done here.
                    lousrAcEkycNomGuardian.ctxtNomPerOfShares.Text = dtnomineedetails1.Rows(0)(NOMPERSHARE).ToString
                    ' In this slot only, the relationship code is trimmed before it is given to
                    ' the lookup. Slots 2 and 3 pass the cell text as read, so trailing spaces
                    ' there reach the lookup unchanged.
                    lousrAcEkycNomGuardian.leNomRelationship.EditValue = dtnomineedetails1.Rows(0)(NOMRELATION).ToString.Trim
                    lousrAcEkycNomGuardian.leNomRsidualFlag.EditValue = dtnomineedetails1.Rows(0)(NOMRESIDUALFLAG).ToString
                    ' The date cells are assigned through Text rather than a typed value, so the
                    ' editor interprets whatever text form the parsed table holds.
                    lousrAcEkycNomGuardian.ddpNomDob.Text = dtnomineedetails1.Rows(0)(NOMDOB).ToString
                    lousrAcEkycNomGuardian.ddpNomSetupdate.Text = dtnomineedetails1.Rows(0)(NOMSIGNUPDATE).ToString

                    ' The NOMDOG* columns fill the NmGur guardian block of the same control, using
                    ' the same row 0. This block is filled whether or not the minor box was ticked
                    ' above.
                    lousrAcEkycNomGuardian.ctxtNmGurFname.Text = dtnomineedetails1.Rows(0)(NOMDOGFIRSTNAME).ToString
                    lousrAcEkycNomGuardian.ctxtNmGurMname.Text = dtnomineedetails1.Rows(0)(NOMDOGMIDDLENAME).ToString
                    lousrAcEkycNomGuardian.ctxtNmGurLname.Text = dtnomineedetails1.Rows(0)(NOMDOGLASTNAME).ToString
                    lousrAcEkycNomGuardian.ctxtNmGurAdd1.Text = dtnomineedetails1.Rows(0)(NOMDOGADDRESS1).ToString
                    lousrAcEkycNomGuardian.ctxtNmGurAdd2.Text = dtnomineedetails1.Rows(0)(NOMDOGADDRESS2).ToString
                    lousrAcEkycNomGuardian.ctxtNmGurAdd3.Text = dtnomineedetails1.Rows(0)(NOMDOGADDRESS3).ToString
                    lousrAcEkycNomGuardian.ctxtNmGurCity.Text = dtnomineedetails1.Rows(0)(NOMDOGCITY).ToString
                    lousrAcEkycNomGuardian.ctxtNmGurPin.Text = dtnomineedetails1.Rows(0)(NOMDOGPIN).ToString
                    lousrAcEkycNomGuardian.ctxtNmGurState.Text = dtnomineedetails1.Rows(0)(NOMDOGSTATE).ToString
                    lousrAcEkycNomGuardian.leNmGurCountry.EditValue = dtnomineedetails1.Rows(0)(NOMDOGCOUNTRY).ToString
                    lousrAcEkycNomGuardian.ctxtNmGurPhone.Text = dtnomineedetails1.Rows(0)(NOMDOGPHONENO).ToString
                    lousrAcEkycNomGuardian.ctxtNmGurPan.Text = dtnomineedetails1.Rows(0)(NOMDOGPAN).ToString
                    lousrAcEkycNomGuardian.ctxtNmGurEmail.Text = dtnomineedetails1.Rows(0)(NOMDOGEMAIL).ToString
                    lousrAcEkycNomGuardian.ctxtNmGurUid.Text = dtnomineedetails1.Rows(0)(NOMDOGUID).ToString
                    ' The guardian verification box uses the same exact-"1" rule as the nominee
                    ' flags above.
                    If dtnomineedetails1.Rows(0)(NOMDOGVERIFYFLAG).ToString = "1" Then
                        lousrAcEkycNomGuardian.chkNmGurVerificationFlag.Checked = True
                    Else
                        lousrAcEkycNomGuardian.chkNmGurVerificationFlag.Checked = False
                    End If
                    lousrAcEkycNomGuardian.ctxtNmGurPerOfShares.Text = dtnomineedetails1.Rows(0)(NOMDOGPERSHARE).ToString
                    lousrAcEkycNomGuardian.leNmGurRelationship.EditValue = dtnomineedetails1.Rows(0)(NOMDOGRELATION).ToString
                    lousrAcEkycNomGuardian.leNmGurResidualFlag.EditValue = dtnomineedetails1.Rows(0)(NOMDOGRESIDUALFLAG).ToString

                    ' Kind-1 table first and kind-2 table second, the same order used for slots 2
                    ' and 3. The return value is stored in a local that nothing reads.
                    Dim SHOW = CopyNomineeDataRowtoVendorGridRow(dtnomineedetails, dtnomineedetails1)
                End If
            End If




            strDataString = ""
            ' Slot 2, kind 1. This is fetched whether or not slot 2 turns out to have data.
            strDataString = m_clsRekycdetails.showNomineedetails(1, "" & mncommonclientnumber & "", "" & mcCommonUserID & "", "" & mccommonFirmNumber & "", "" & mcfirmnumber & "", 2, mncommonDataMode)
            dtnomineedetails2 = m_clsFunctions.fnSelectdatatableformstring(strDataString, strRETURN_DELIMITER, strCOL_DELIMITER, mncommonParseFlags(0), strFlagValue, mncommonDataMode)


            strDataString = ""
            ' Slot 2, kind 2. Its row count alone decides whether a second nominee tab appears.
            strDataString = m_clsRekycdetails.showNomineedetails(2, "" & mncommonclientnumber & "", "" & mcCommonUserID & "", "" & mccommonFirmNumber & "", "" & mcfirmnumber & "", 2, mncommonDataMode)
            dtnomineedetails12nd = m_clsFunctions.fnSelectdatatableformstring(strDataString, strRETURN_DELIMITER, strCOL_DELIMITER, mncommonParseFlags(0), strFlagValue, mncommonDataMode)
            ' Same guard as slot 1. If there are no rows, no tab is added for slot 2 and its
            ' control is left as it was.
            If Not dtnomineedetails12nd Is Nothing Then
                If dtnomineedetails12nd.Rows.Count > 0 Then
                    NomineeFlag2nd = True
                    ' Docking is set before the control goes onto its tab, so it fills the tab
                    ' page when shown.
                    lousrAcEkycNomGuardian2nd.Dock = DockStyle.Fill
                    ' The same heading is passed for both text arguments. The tab is added before
                    ' the fields are filled, so an exception during filling leaves a visible tab
                    ' with only some fields set.
                    ShowControlsToTab(TabHeadings.EKYCNOMINEE2Text, TabHeadings.EKYCNOMINEE2Text, lousrAcEkycNomGuardian2nd)
                    lousrAcEkycNomGuardian2nd.ctxtNomFname.Text = dtnomineedetails12nd.Rows(0)(NOMFNAME).ToString
                    lousrAcEkycNomGuardian2nd.ctxtNomMname.Text = dtnomineedetails12nd.Rows(0)(NOMMNAME).ToString
                    lousrAcEkycNomGuardian2nd.ctxtNomLname.Text = dtnomineedetails12nd.Rows(0)(NOMLNAME).ToString
                    lousrAcEkycNomGuardian2nd.ctxtNomAdd1.Text = dtnomineedetails12nd.Rows(0)(NOMADD1).ToString
                    lousrAcEkycNomGuardian2nd.ctxtNomAdd2.Text = dtnomineedetails12nd.Rows(0)(NOMADD2).ToString
                    lousrAcEkycNomGuardian2nd.ctxtNomAdd3.Text = dtnomineedetails12nd.Rows(0)(NOMADD3).ToString
                    lousrAcEkycNomGuardian2nd.ctxtNomCity.Text = dtnomineedetails12nd.Rows(0)(NOMCITY).ToString
                    lousrAcEkycNomGuardian2nd.ctxtNomPin.Text = dtnomineedetails12nd.Rows(0)(NOMPIN).ToString
                    lousrAcEkycNomGuardian2nd.ctxtNomState.Text = dtnomineedetails12nd.Rows(0)(NOMSTATE).ToString
                    lousrAcEkycNomGuardian2nd.leNomCountry.EditValue = dtnomineedetails12nd.Rows(0)(NOMCOUNTRY).ToString
                    lousrAcEkycNomGuardian2nd.ctxtNomPhone.Text = dtnomineedetails12nd.Rows(0)(NOMPHNO).ToString
                    lousrAcEkycNomGuardian2nd.ctxtNomPan.Text = dtnomineedetails12nd.Rows(0)(NOMPAN).ToString
                    lousrAcEkycNomGuardian2nd.ctxtNomEmail.Text = dtnomineedetails12nd.Rows(0)(NOMEMAIL).ToString
                    lousrAcEkycNomGuardian2nd.ctxtNomUid.Text = dtnomineedetails12nd.Rows(0)(NOMUID).ToString

                    ' In this slot the nominee verification flag is read before the minor flag.
                    ' The minor flag is set further down, after the guardian fields, and the
                    ' result is the same as in the other slots.
                    If dtnomineedetails12nd.Rows(0)(NOMVERIFYFLAG).ToString = "1" Then
                        lousrAcEkycNomGuardian2nd.chkNomVerificationflag.Checked = True
                    Else
                        lousrAcEkycNomGuardian2nd.chkNomVerificationflag.Checked = False
                    End If

                    lousrAcEkycNomGuardian2nd.ctxtNomPerOfShares.Text = dtnomineedetails12nd.Rows(0)(NOMPERSHARE).ToString
                    ' Unlike slot 1, the relationship code here is not trimmed.
                    lousrAcEkycNomGuardian2nd.leNomRelationship.EditValue = dtnomineedetails12nd.Rows(0)(NOMRELATION).ToString
                    lousrAcEkycNomGuardian2nd.leNomRsidualFlag.EditValue = dtnomineedetails12nd.Rows(0)(NOMRESIDUALFLAG).ToString
                    lousrAcEkycNomGuardian2nd.ddpNomDob.Text = dtnomineedetails12nd.Rows(0)(NOMDOB).ToString
                    lousrAcEkycNomGuardian2nd.ddpNomSetupdate.Text = dtnomineedetails12nd.Rows(0)(NOMSIGNUPDATE).ToString

                    lousrAcEkycNomGuardian2nd.ctxtNmGurFname.Text = dtnomineedetails12nd.Rows(0)(NOMDOGFIRSTNAME).ToString
                    lousrAcEkycNomGuardian2nd.ctxtNmGurMname.Text = dtnomineedetails12nd.Rows(0)(NOMDOGMIDDLENAME).ToString
                    lousrAcEkycNomGuardian2nd.ctxtNmGurLname.Text = dtnomineedetails12nd.Rows(0)(NOMDOGLASTNAME).ToString
                    lousrAcEkycNomGuardian2nd.ctxtNmGurAdd1.Text = dtnomineedetails12nd.Rows(0)(NOMDOGADDRESS1).ToString
                    lousrAcEkycNomGuardian2nd.ctxtNmGurAdd2.Text = dtnomineedetails12nd.Rows(0)(NOMDOGADDRESS2).ToString
                    lousrAcEkycNomGuardian2nd.ctxtNmGurAdd3.Text = dtnomineedetails12nd.Rows(0)(NOMDOGADDRESS3).ToString
                    lousrAcEkycNomGuardian2nd.ctxtNmGurCity.Text = dtnomineedetails12nd.Rows(0)(NOMDOGCITY).ToString
                    lousrAcEkycNomGuardian2nd.ctxtNmGurPin.Text = dtnomineedetails12nd.Rows(0)(NOMDOGPIN).ToString
                    lousrAcEkycNomGuardian2nd.ctxtNmGurState.Text = dtnomineedetails12nd.Rows(0)(NOMDOGSTATE).ToString
                    lousrAcEkycNomGuardian2nd.leNmGurCountry.EditValue = dtnomineedetails12nd.Rows(0)(NOMDOGCOUNTRY).ToString
                    lousrAcEkycNomGuardian2nd.ctxtNmGurPhone.Text = dtnomineedetails12nd.Rows(0)(NOMDOGPHONENO).ToString
                    lousrAcEkycNomGuardian2nd.ctxtNmGurPan.Text = dtnomineedetails12nd.Rows(0)(NOMDOGPAN).ToString
                    lousrAcEkycNomGuardian2nd.ctxtNmGurEmail.Text = dtnomineedetails12nd.Rows(0)(NOMDOGEMAIL).ToString
                    lousrAcEkycNomGuardian2nd.ctxtNmGurUid.Text = dtnomineedetails12nd.Rows(0)(NOMDOGUID).ToString
                    ' This is the same minor rule as slot 1: the box is ticked only for exactly
                    ' "1".
                    If dtnomineedetails12nd.Rows(0)(NOMISMINOR).ToString = "1" Then
                        lousrAcEkycNomGuardian2nd.chkMinor.Checked = True
                    Else
                        lousrAcEkycNomGuardian2nd.chkMinor.Checked = False
                    End If
                    If dtnomineedetails12nd.Rows(0)(NOMDOGVERIFYFLAG).ToString = "1" Then
                        lousrAcEkycNomGuardian2nd.chkNmGurVerificationFlag.Checked = True
                    Else
                        lousrAcEkycNomGuardian2nd.chkNmGurVerificationFlag.Checked = False
                    End If
                    ' The proof and consent handling matches slot 1, using this slot's row 0.
                    lousrAcEkycNomGuardian2nd.leNomProofID.EditValue = dtnomineedetails12nd.Rows(0)(NOMPROOFIDCODE).ToString
                    lousrAcEkycNomGuardian2nd.ctxtproofiddesc.Text = dtnomineedetails12nd.Rows(0)(NOMPROOFID).ToString
                    If dtnomineedetails12nd.Rows(0)(CONSENTOBTAINED).ToString = "1" Then
                        lousrAcEkycNomGuardian2nd.chknomineeobtain.Checked = True
                    Else
                        lousrAcEkycNomGuardian2nd.chknomineeobtain.Checked = False
                    End If
                    If dtnomineedetails12nd.Rows(0)(NOMINEEERCDOPTOUT).ToString = "1" Then
                        lousrAcEkycNomGuardian2nd.chknomineeoptout.Checked = True
                    Else
                        lousrAcEkycNomGuardian2nd.chknomineeoptout.Checked = False
                    End If
                    ' The guardian share and lookups are copied as in slot 1, with no trimming.
                    lousrAcEkycNomGuardian2nd.ctxtNmGurPerOfShares.Text = dtnomineedetails12nd.Rows(0)(NOMDOGPERSHARE).ToString
                    lousrAcEkycNomGuardian2nd.leNmGurRelationship.EditValue = dtnomineedetails12nd.Rows(0)(NOMDOGRELATION).ToString
                    lousrAcEkycNomGuardian2nd.leNmGurResidualFlag.EditValue = dtnomineedetails12nd.Rows(0)(NOMDOGRESIDUALFLAG).ToString

                    ' Slot 2's pair goes to the same copy routine, with its result discarded.
                    Dim SHOW = CopyNomineeDataRowtoVendorGridRow(dtnomineedetails2, dtnomineedetails12nd)
                End If


            End If

            strDataString = ""
            ' Slot 3, kind 1. Both slot 3 fetches run before the guard, as they do for slot 2.
            strDataString = m_clsRekycdetails.showNomineedetails(1, "" & mncommonclientnumber & "", "" & mcCommonUserID & "", "" & mccommonFirmNumber & "", "" & mcfirmnumber & "", 3, mncommonDataMode)
            dtnomineedetails3rd = m_clsFunctions.fnSelectdatatableformstring(strDataString, strRETURN_DELIMITER, strCOL_DELIMITER, mncommonParseFlags(0), strFlagValue, mncommonDataMode)
            strDataString = ""
            ' Slot 3, kind 2. Only this table is tested and used to fill the third control.
            strDataString = m_clsRekycdetails.showNomineedetails(2, "" & mncommonclientnumber & "", "" & mcCommonUserID & "", "" & mccommonFirmNumber & "", "" & mcfirmnumber & "", 3, mncommonDataMode)
            dtnomineedetails23rd = m_clsFunctions.fnSelectdatatableformstring(strDataString, strRETURN_DELIMITER, strCOL_DELIMITER, mncommonParseFlags(0), strFlagValue, mncommonDataMode)
            ' If this table is empty or Nothing, the third tab is never added and NomineeFlag3rd
            ' stays as it was.
            If Not dtnomineedetails23rd Is Nothing Then
                If dtnomineedetails23rd.Rows.Count > 0 Then
                    NomineeFlag3rd = True
                    ' This uses the same dock-then-add order as slot 2, so the third control fills
                    ' its tab.
                    lousrAcEkycNomGuardian3rd.Dock = DockStyle.Fill
                    ' The tab is added before the fields are filled, the same as for slot 2.
                    ShowControlsToTab(TabHeadings.EKYCNOMINEE3Text, TabHeadings.EKYCNOMINEE3Text, lousrAcEkycNomGuardian3rd)
                    lousrAcEkycNomGuardian3rd.ctxtNomFname.Text = dtnomineedetails23rd.Rows(0)(NOMFNAME).ToString
                    lousrAcEkycNomGuardian3rd.ctxtNomMname.Text = dtnomineedetails23rd.Rows(0)(NOMMNAME).ToString
                    lousrAcEkycNomGuardian3rd.ctxtNomLname.Text = dtnomineedetails23rd.Rows(0)(NOMLNAME).ToString
                    lousrAcEkycNomGuardian3rd.ctxtNomAdd1.Text = dtnomineedetails23rd.Rows(0)(NOMADD1).ToString
                    lousrAcEkycNomGuardian3rd.ctxtNomAdd2.Text = dtnomineedetails23rd.Rows(0)(NOMADD2).ToString
                    lousrAcEkycNomGuardian3rd.ctxtNomAdd3.Text = dtnomineedetails23rd.Rows(0)(NOMADD3).ToString
                    lousrAcEkycNomGuardian3rd.ctxtNomCity.Text = dtnomineedetails23rd.Rows(0)(NOMCITY).ToString
                    lousrAcEkycNomGuardian3rd.ctxtNomPin.Text = dtnomineedetails23rd.Rows(0)(NOMPIN).ToString
                    lousrAcEkycNomGuardian3rd.ctxtNomState.Text = dtnomineedetails23rd.Rows(0)(NOMSTATE).ToString
                    lousrAcEkycNomGuardian3rd.leNomCountry.EditValue = dtnomineedetails23rd.Rows(0)(NOMCOUNTRY).ToString
                    lousrAcEkycNomGuardian3rd.ctxtNomPhone.Text = dtnomineedetails23rd.Rows(0)(NOMPHNO).ToString
                    lousrAcEkycNomGuardian3rd.ctxtNomPan.Text = dtnomineedetails23rd.Rows(0)(NOMPAN).ToString
                    lousrAcEkycNomGuardian3rd.ctxtNomEmail.Text = dtnomineedetails23rd.Rows(0)(NOMEMAIL).ToString
                    lousrAcEkycNomGuardian3rd.ctxtNomUid.Text = dtnomineedetails23rd.Rows(0)(NOMUID).ToString
                    ' For slot 3 the minor flag is read right after the nominee identity fields,
                    ' in the same order as slot 1.
                    If dtnomineedetails23rd.Rows(0)(NOMISMINOR).ToString = "1" Then
                        lousrAcEkycNomGuardian3rd.chkMinor.Checked = True
                    Else
                        lousrAcEkycNomGuardian3rd.chkMinor.Checked = False
                    End If
                    If dtnomineedetails23rd.Rows(0)(NOMVERIFYFLAG).ToString = "1" Then
                        lousrAcEkycNomGuardian3rd.chkNomVerificationflag.Checked = True
                    Else
                        lousrAcEkycNomGuardian3rd.chkNomVerificationflag.Checked = False
                    End If
                    lousrAcEkycNomGuardian3rd.leNomProofID.EditValue = dtnomineedetails23rd.Rows(0)(NOMPROOFIDCODE).ToString
                    lousrAcEkycNomGuardian3rd.ctxtproofiddesc.Text = dtnomineedetails23rd.Rows(0)(NOMPROOFID).ToString
                    If dtnomineedetails23rd.Rows(0)(CONSENTOBTAINED).ToString = "1" Then
                        lousrAcEkycNomGuardian3rd.chknomineeobtain.Checked = True
                    Else
                        lousrAcEkycNomGuardian3rd.chknomineeobtain.Checked = False
                    End If
                    If dtnomineedetails23rd.Rows(0)(NOMINEEERCDOPTOUT).ToString = "1" Then
                        lousrAcEkycNomGuardian3rd.chknomineeoptout.Checked = True
                    Else
                        lousrAcEkycNomGuardian3rd.chknomineeoptout.Checked = False
                    End If
                    ' The share text, relationship, residual flag and dates follow the slot 2
                    ' rules, with no trimming.
                    lousrAcEkycNomGuardian3rd.ctxtNomPerOfShares.Text = dtnomineedetails23rd.Rows(0)(NOMPERSHARE).ToString
                    lousrAcEkycNomGuardian3rd.leNomRelationship.EditValue = dtnomineedetails23rd.Rows(0)(NOMRELATION).ToString
                    lousrAcEkycNomGuardian3rd.leNomRsidualFlag.EditValue = dtnomineedetails23rd.Rows(0)(NOMRESIDUALFLAG).ToString
                    lousrAcEkycNomGuardian3rd.ddpNomDob.Text = dtnomineedetails23rd.Rows(0)(NOMDOB).ToString
                    lousrAcEkycNomGuardian3rd.ddpNomSetupdate.Text = dtnomineedetails23rd.Rows(0)(NOMSIGNUPDATE).ToString

                    lousrAcEkycNomGuardian3rd.ctxtNmGurFname.Text = dtnomineedetails23rd.Rows(0)(NOMDOGFIRSTNAME).ToString
                    lousrAcEkycNomGuardian3rd.ctxtNmGurMname.Text = dtnomineedetails23rd.Rows(0)(NOMDOGMIDDLENAME).ToString
                    lousrAcEkycNomGuardian3rd.ctxtNmGurLname.Text = dtnomineedetails23rd.Rows(0)(NOMDOGLASTNAME).ToString
                    lousrAcEkycNomGuardian3rd.ctxtNmGurAdd1.Text = dtnomineedetails23rd.Rows(0)(NOMDOGADDRESS1).ToString
                    lousrAcEkycNomGuardian3rd.ctxtNmGurAdd2.Text = dtnomineedetails23rd.Rows(0)(NOMDOGADDRESS2).ToString
                    lousrAcEkycNomGuardian3rd.ctxtNmGurAdd3.Text = dtnomineedetails23rd.Rows(0)(NOMDOGADDRESS3).ToString
                    lousrAcEkycNomGuardian3rd.ctxtNmGurCity.Text = dtnomineedetails23rd.Rows(0)(NOMDOGCITY).ToString
                    lousrAcEkycNomGuardian3rd.ctxtNmGurPin.Text = dtnomineedetails23rd.Rows(0)(NOMDOGPIN).ToString
                    lousrAcEkycNomGuardian3rd.ctxtNmGurState.Text = dtnomineedetails23rd.Rows(0)(NOMDOGSTATE).ToString
                    lousrAcEkycNomGuardian3rd.leNmGurCountry.EditValue = dtnomineedetails23rd.Rows(0)(NOMDOGCOUNTRY).ToString
                    lousrAcEkycNomGuardian3rd.ctxtNmGurPhone.Text = dtnomineedetails23rd.Rows(0)(NOMDOGPHONENO).ToString
                    lousrAcEkycNomGuardian3rd.ctxtNmGurPan.Text = dtnomineedetails23rd.Rows(0)(NOMDOGPAN).ToString
                    lousrAcEkycNomGuardian3rd.ctxtNmGurEmail.Text = dtnomineedetails23rd.Rows(0)(NOMDOGEMAIL).ToString
                    lousrAcEkycNomGuardian3rd.ctxtNmGurUid.Text = dtnomineedetails23rd.Rows(0)(NOMDOGUID).ToString
                    ' The guardian verification box is ticked only for exactly "1".
                    If dtnomineedetails23rd.Rows(0)(NOMDOGVERIFYFLAG).ToString = "1" Then
                        lousrAcEkycNomGuardian3rd.chkNmGurVerificationFlag.Checked = True
                    Else
                        lousrAcEkycNomGuardian3rd.chkNmGurVerificationFlag.Checked = False
                    End If
                    lousrAcEkycNomGuardian3rd.ctxtNmGurPerOfShares.Text = dtnomineedetails23rd.Rows(0)(NOMDOGPERSHARE).ToString
                    lousrAcEkycNomGuardian3rd.leNmGurRelationship.EditValue = dtnomineedetails23rd.Rows(0)(NOMDOGRELATION).ToString
                    lousrAcEkycNomGuardian3rd.leNmGurResidualFlag.EditValue = dtnomineedetails23rd.Rows(0)(NOMDOGRESIDUALFLAG).ToString

                    ' The third pair goes to the copy routine in the same argument order as the
                    ' other slots.
                    Dim SHOW = CopyNomineeDataRowtoVendorGridRow(dtnomineedetails3rd, dtnomineedetails23rd)
                End If
            End If
        Catch ex As Exception
            ' Any exception from a backend call, a parse, a missing column or a control assignment
            ' ends up here. The error dialog is shown with this form as its owner, and the method
            ' returns without retrying later slots.
            ShowErrorMessage(ex, Me)
        End Try

    End Sub


#End Region

End Class
