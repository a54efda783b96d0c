' Validates the selections on this form and submits them as one call through FnsysQ, handing the
' processed reply back through the ByRef argument. The single method fnsq works in stages. It
' checks that the client grid and the chosen option agree, then checks that each ticked section is
' allowed by its matching flag, and for most paths it verifies the user's database login. It then
' fills an ArrayList with prefix-and-value fragments in one of two shapes, a long list carrying
' every section flag and profile field or a short status list, and finally reads the status token
' in the reply. It reads controls and fields shared across the partial class (Current* values,
' mod_* and enable* flags, nocheck, mCucat, CConDet) and writes nothing but sqlstr. Option Compare
' Text makes every = and <> between strings here case-insensitive, so an option text that differs
' only in letter case still matches.
Option Compare Text

Imports System.Data.OracleClient
Imports Oracle.ManagedDataAccess.Client
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Views.Grid.ViewInfo
Imports System.Timers
Imports DevExpress.Office.Utils
Imports System.Net.Mail
Imports System.IO.Compression
Imports System.ServiceModel
Imports CCMService.Service
Imports DevExpress.XtraEditors.ButtonEditTextEditStyle
Imports ldSchil

Partial Public Class frmClmastModification
    Inherits DevExpress.XtraEditors.XtraForm

#Region "fnsq"
    ''' <summary>
    ''' Returns True and sets sqlstr only when the call succeeds. It returns False when the reply
    ''' carries an error or unexpected status. Because the function declares no return type, a
    ''' validation check that exits early or a caught exception makes it return Nothing, and in both
    ''' cases sqlstr is left unchanged. Callers should therefore treat anything other than True as
    ''' failure.
    ''' </summary>
    Private Function fnsq(ByRef sqlstr As String)
        Try
            Dim op As String = ""
            ' p2 holds the action fragment for the short list in the non-category path. It stays
            ' empty when no option matches, but it is only read in the short-list branch, which
            ' runs only for the four options that set it.
            Dim p2 As String = ""

            ' The category path is chosen by comparing the control's string form with a fixed
            ' option text. The same test is repeated for the permission gate and for building the
            ' list, so all three decisions follow the same path.
            If grbxCUCat.ToString.Trim = uoption(1330443) Then

                op = uoption(135876)

                ' A category request needs at least one client row with a non-blank value in the
                ' checked column, unless the special option uoption(3341166) is selected. Example:
                ' RowCount 0 with any other option shows the warning and exits with Nothing.
                If grVwClientList.RowCount = 0 Then
                    If leoption.Text = uoption(3341166) Then
                    Else
                        XtraMessageBox.Show(uoption(3425115), uoption(3425166))
                        Exit Function
                    End If
                Else
                    ' Only row 0 is inspected, and Trim makes a value of spaces count as blank.
                    ' Example: three rows with a blank first-row value still show the warning and
                    ' exit.
                    If grVwClientList.GetRowCellValue(0, uoption(3425223)).ToString.Trim = "" Then
                        If leoption.Text = uoption(3341166) Then
                        Else
                            XtraMessageBox.Show(uoption(3425115), uoption(3425166))
                            Exit Function
                        End If
                    End If
                End If
            Else

                ' Outside the category path, each of five option texts maps to its own p2 action
                ' text. Example: leoption equal to uoption(3341335) gives p2 = uoption(68896),
                ' which is later sent with prefix uoption(1256655).
                op = uoption(149407)

                If leoption.Text = uoption(3341166) Then
                    p2 = uoption(68902)
                Else
                    If leoption.Text = uoption(3327909) Then
                        p2 = uoption(1142779)
                    ElseIf leoption.Text = uoption(3341281) Then
                        p2 = uoption(1142812)
                    ElseIf leoption.Text = uoption(3341335) Then
                        p2 = uoption(68896)
                    ElseIf leoption.Text = uoption(3341409) Then
                        p2 = uoption(1142767)
                    End If
                End If
            End If

            ' Permission gate, run only for the category path, when the option is not the special
            ' one and CurrentStatus differs from one fixed status. Each ticked section needs its
            ' matching flag; otherwise a section-specific warning appears and the function exits
            ' with Nothing. The tests run in a fixed order and stop at the first failure, so one
            ' attempt shows at most one warning.
            If grbxCUCat.ToString.Trim = uoption(1330443) And leoption.Text <> uoption(3341166) And CurrentStatus <> uoption(68896) Then
                ' These tests compare nocheck with False, so a true nocheck lets the ticked boxes
                ' through. chkbankdetails, chkDpDetails, chkSegmentdetails, chkOtherDetails,
                ' chkODINdiet, chkCheckEntry and chkkraCoparcener have no gate here.
                If chkClientDetails.Checked = True Then
                    If mod_clientdetails = False And nocheck = False Then
                        XtraMessageBox.Show(uoption(3425242), uoption(3425166))
                        Exit Function
                    End If
                End If

                If chkAddressDetails.Checked = True Then
                    If mod_AddressDetails = False And nocheck = False Then
                        XtraMessageBox.Show(uoption(3425392), uoption(3425166))
                        Exit Function
                    End If
                End If


                If chkContactDetails.Checked = True Then
                    If mod_contactdetails = False And nocheck = False Then
                        XtraMessageBox.Show(uoption(3425544), uoption(3425166))
                        Exit Function
                    End If
                End If

                If chkNomineeDetails.Checked = True Then
                    If mod_Nomineedetails = False And nocheck = Nothing Then
                        XtraMessageBox.Show(uoption(3425696), uoption(3425166))
                        Exit Function
                    End If
                End If
                If chkProxyDetails.Checked = True Then

                    If mod_proxydetails = False And nocheck = False Then
                        XtraMessageBox.Show(uoption(3425848), uoption(3425166))
                        Exit Function
                    End If
                End If

                If chkauthorequest.Checked = True Then
                    If mod_authorizations = False And nocheck = False Then
                        XtraMessageBox.Show(uoption(3425996), uoption(3425166))
                        Exit Function
                    End If
                End If

                If chkclstatus.Checked = True Then
                    If mod_Clientstatus = False And nocheck = False Then
                        XtraMessageBox.Show(uoption(3426144), uoption(3425166))
                        Exit Function
                    End If
                End If

                If chkOnlineDiet.Checked = True Then
                    If mod_onlinedetails = False And nocheck = False Then
                        XtraMessageBox.Show(uoption(3426308), uoption(3425166))
                        Exit Function
                    End If
                End If

                If chkMobileTrading.Checked = True Then
                    If mod_mobiletrading = False And nocheck = False Then
                        XtraMessageBox.Show(uoption(3426454), uoption(3425166))
                        Exit Function
                    End If
                End If

                If chkMarginTrading.Checked = True Then
                    If mod_margintrading = False And nocheck = False Then
                        XtraMessageBox.Show(uoption(3426618), uoption(3425166))
                        Exit Function
                    End If
                End If


                If chkpromotional.Checked = True Then
                    If mod_promotionalcode = False And nocheck = False Then
                        XtraMessageBox.Show(uoption(3426784), uoption(3425166))
                        Exit Function
                    End If
                End If


                If chkSebiretain.Checked = True Then
                    If mod_Sebiretain = False And nocheck = False Then
                        XtraMessageBox.Show(uoption(3426952), uoption(3425166))
                        Exit Function
                    End If
                End If

                If chkSchemecode.Checked = True Then
                    If mod_schemecode = False And nocheck = False Then
                        XtraMessageBox.Show(uoption(3427124), uoption(3425166))
                        Exit Function
                    End If
                End If

                ' From here on the gates use enable* flags instead of mod_* flags. Each checkbox
                ' pairs with one flag, so adding a gated section means adding both a box and its
                ' flag test.
                If chkAnnualIncome.Checked = True Then
                    If enableannualincme = False And nocheck = False Then
                        XtraMessageBox.Show(uoption(3427284), uoption(3425166))
                        Exit Function
                    End If
                End If

                If chkUserDefined.Checked = True Then
                    If enableUserDefined = False And nocheck = False Then
                        XtraMessageBox.Show(uoption(3427448), uoption(3425166))
                        Exit Function
                    End If
                End If

                If chkAdharUpdate.Checked = True Then
                    If enableAdharUpdate = False And nocheck = False Then
                        XtraMessageBox.Show(uoption(3427610), uoption(3425166))
                        Exit Function
                    End If
                End If

                If chkCategoryChange.Checked = True Then
                    If enablekindaCategory = False And nocheck = False Then
                        XtraMessageBox.Show(uoption(3427774), uoption(3425166))
                        Exit Function
                    End If
                End If

                If chkInternetTrading.Checked = True Then
                    If enableternet = False And nocheck = False Then
                        XtraMessageBox.Show(uoption(3427942), uoption(3425166))
                        Exit Function
                    End If
                End If

                If chkLocationChange.Checked = True Then
                    If enableLocationChange = False And nocheck = False Then
                        XtraMessageBox.Show(uoption(3428112), uoption(3425166))
                        Exit Function
                    End If
                End If
            End If


            ' Each entry is a parameter prefix text joined to its value, and entries with nothing
            ' appended are fixed fragments. The ArrayList keeps insertion order, so moving or
            ' removing an entry changes what FnsysQ receives together with sqlstr2.
            Dim mInsBuilder As New System.Collections.ArrayList
            Dim sqlstr2 As String = String.Empty

            ' Category path where mCucat matches the first category text. The login is verified
            ' first, then the long list is built with its own second entry, uoption(1931907).
            If grbxCUCat.ToString.Trim = uoption(1330443) And mCucat = uoption(135876) Then

                Dim mcommand As String
                ' The login check builds a connection text from CConDet's base string, a fixed
                ' piece and mUserName, with a trailing piece added for the validity call. A False
                ' result from mOraChkUsrValid shows a message and exits with Nothing before any
                ' list is built.
                mcommand = CConDet.mOraSqlConOac & uoption(3428282) & mUserName
                Dim msql As String = CConDet.mOraSqlConOac & uoption(3428282) & mUserName & uoption(1938736)
                Dim mrd As Boolean

                mrd = CConDet.chckuser(mcommand, msql, mUserName)

                If CConDet.mOraChkUsrValid(CConDet.mOraSqlConOac & uoption(3428282) & mUserName & uoption(1938736), CConDet.mOraChkCon, Nothing, Nothing, CInt(CConDet.mOraChkLevel), uoption(3428303)) = False Then
                    Dim mmsg As DialogResult = MessageBox.Show(uoption(3428320))
                    Exit Function
                End If

                ' Long list: the identity entries (transaction, client code, common client number,
                ' firm) come first, followed by one flag per section checkbox mixed with profile
                ' fields.
                With mInsBuilder
                    .Add(uoption(68702))
                    .Add(uoption(1931907))
                    .Add(uoption(1256682) & CurrentTransNumber)
                    .Add(uoption(1930278) & CurrentClientCode)
                    .Add(uoption(1256717) & CurrentCommonClientNumber)
                    .Add(uoption(752147) & CurrentFirmNumber)

                    ' Each checkbox becomes one of two flag texts, uoption(2193) when ticked and
                    ' uoption(2134) otherwise, so an unticked box still sends its entry instead of
                    ' leaving a gap.
                    .Add(uoption(3428393) & IIf(chkbankdetails.Checked = True, uoption(2193), uoption(2134)))
                    .Add(uoption(3428424) & IIf(chkDpDetails.Checked = True, uoption(2193), uoption(2134)))
                    .Add(uoption(3428451) & IIf(chkAddressDetails.Checked = True, uoption(2193), uoption(2134)))

                    .Add(uoption(3428488) & IIf(chkContactDetails.Checked = True, uoption(2193), uoption(2134)))

                    .Add(uoption(3428525))
                    .Add(uoption(3428556))

                    .Add(uoption(3428601) & IIf(chkclstatus.Checked = True, uoption(2193), uoption(2134)))
                    .Add(uoption(3428652))
                    .Add(uoption(3428705) & IIf(chkSegmentdetails.Checked = True, uoption(2193), uoption(2134)))

                    .Add(uoption(3428756))
                    .Add(uoption(3428795))
                    .Add(uoption(3428848))

                    .Add(uoption(3428879) & IIf(chkNomineeDetails.Checked = True, uoption(2193), uoption(2134)))
                    .Add(uoption(3428922))
                    .Add(uoption(3428965))
                    .Add(uoption(3428996))
                    .Add(uoption(3429039))

                    .Add(uoption(3429084) & IIf(chkOnlineDiet.Checked = True, uoption(2193), uoption(2134)))
                    ' The profile values are joined with &, so a Nothing value adds an empty
                    ' string after its prefix rather than failing.
                    .Add(uoption(1846783) & mModeofholding())
                    .Add(uoption(2698561) & mOccupation)
                    .Add(uoption(3429127) & mEduQalification)
                    .Add(uoption(3429164) & mSourceOfWealth)
                    .Add(uoption(3429197) & mPeplinked)
                    .Add(uoption(3429234) & mHeadoffamily)
                    ' CurrentBranchCode goes out with prefix uoption(742134) in the long list but
                    ' with uoption(752273) in the short lists.
                    .Add(uoption(742134) & CurrentBranchCode)
                    .Add(uoption(3429263))
                    .Add(uoption(3429302))
                    ' Today carries a midnight time, so only its date part carries information.
                    ' The last non-category branch stamps DateTime.Now with a different format
                    ' text instead.
                    .Add(uoption(3429351) & Format(Today, uoption(1234036)))

                    .Add(uoption(1256887) & CConDet.mOraadmin)
                    .Add(uoption(3429382) & IIf(chkauthorequest.Checked = True, uoption(2193), uoption(2134)))
                    .Add(uoption(3429431) & IIf(chkAnnualIncome.Checked = True, uoption(2193), uoption(2134)))
                    .Add(uoption(3429478))
                    .Add(uoption(2821476) & mAnnualIncome)


                    .Add(uoption(3429521))

                    .Add(uoption(3429562) & IIf(chkOtherDetails.Checked = True, uoption(2193), uoption(2134)))

                    .Add(uoption(3429595) & IIf(chkProxyDetails.Checked = True, uoption(2193), uoption(2134)))
                    .Add(uoption(3429628) & IIf(chkClientDetails.Checked = True, uoption(2193), uoption(2134)))
                    .Add(uoption(3429667) & IIf(chkMarginTrading.Checked = True, uoption(2193), uoption(2134)))
                    .Add(uoption(3429712) & IIf(chkSebiretain.Checked = True, uoption(2193), uoption(2134)))
                    .Add(uoption(3429755) & IIf(chkpromotional.Checked = True, uoption(2193), uoption(2134)))
                    .Add(uoption(3429806) & IIf(chkMobileTrading.Checked = True, uoption(2193), uoption(2134)))
                    .Add(uoption(3429847) & IIf(chkODINdiet.Checked = True, uoption(2193), uoption(2134)))
                    .Add(uoption(1922680) & IIf(chkSchemecode.Checked = True, uoption(2193), uoption(2134)))

                    .Add(uoption(3429878) & IIf(chkCheckEntry.Checked = True, uoption(2193), uoption(2134)))
                    .Add(uoption(3429917) & mdpms)
                    ' mdpms, CurrentSerialNumber and CurrentClientCode travel only in the long
                    ' list. The short lists carry transaction, common client, firm and branch
                    ' identifiers only.
                    .Add(uoption(3429954) & CurrentSerialNumber)

                    .Add(uoption(3429985) & IIf(chkUserDefined.Checked = True, uoption(2193), uoption(2134)))
                    .Add(uoption(3430030) & mUserDefinedData)

                    .Add(uoption(3430073) & IIf(chkAdharUpdate.Checked = True, uoption(2193), uoption(2134)))

                    .Add(uoption(3430118) & IIf(chkCategoryChange.Checked = True, uoption(2193), uoption(2134)))
                    .Add(uoption(3430169) & IIf(chkInternetTrading.Checked = True, uoption(2193), uoption(2134)))
                    .Add(uoption(3430222) & IIf(chkkraCoparcener.Checked = True, uoption(2193), uoption(2134)))
                    .Add(uoption(3430279) & mCoparcenerData)
                    .Add(uoption(3430324) & IIf(chkLocationChange.Checked = True, uoption(2193), uoption(2134)))
                End With

                ' All three long-list branches pair the list with command text uoption(3430381),
                ' and both short-list branches use uoption(3430501).
                sqlstr2 = uoption(3430381)

            ElseIf grbxCUCat.ToString.Trim = uoption(1330443) And mCucat = uoption(149407) Then

                ' Second category text: the login is verified only when the special option is not
                ' selected. The special option goes straight to the short status list without that
                ' check.
                If leoption.Text <> uoption(3341166) Then

                    Dim mcommand As String
                    mcommand = CConDet.mOraSqlConOac & uoption(3428282) & mUserName
                    Dim msql As String = CConDet.mOraSqlConOac & uoption(3428282) & mUserName & uoption(1938736)
                    Dim mrd As Boolean

                    mrd = CConDet.chckuser(mcommand, msql, mUserName)

                    ' Same verification as in the first category branch; a failure exits with
                    ' Nothing before the long list below is built.
                    If CConDet.mOraChkUsrValid(CConDet.mOraSqlConOac & uoption(3428282) & mUserName & uoption(1938736), CConDet.mOraChkCon, Nothing, Nothing, CInt(CConDet.mOraChkLevel), uoption(3428303)) = False Then
                        Dim mmsg As DialogResult = MessageBox.Show(uoption(3428320))
                        Exit Function
                    End If

                End If

                ' Special option: short status list. mstatuschk stays 0 unless the client-status
                ' box is ticked, in which case 7 is sent, e.g. a ticked chkclstatus gives the
                ' entry uoption(1256768) & 7.
                If leoption.Text = uoption(3341166) Then
                    Dim mstatuschk As Integer = 0
                    If chkclstatus.Checked = True Then
                        mstatuschk = 7
                    End If
                    With mInsBuilder
                        .Add(uoption(68702))
                        .Add(uoption(3430472))
                        .Add(uoption(1256682) & CurrentTransNumber)
                        .Add(uoption(1256717) & CurrentCommonClientNumber)
                        .Add(uoption(752147) & CurrentFirmNumber)
                        .Add(uoption(752273) & CurrentBranchCode)
                        .Add(uoption(1256768) & mstatuschk)
                        .Add(uoption(1256805))
                        .Add(uoption(1256850))
                        .Add(uoption(1256887) & CConDet.mOraadmin)
                    End With

                    sqlstr2 = uoption(3430501)


                Else
                    ' Same long list as the first category branch except for the second entry,
                    ' uoption(3430604), which this branch shares with the non-category long list.
                    With mInsBuilder
                        .Add(uoption(68702))
                        .Add(uoption(3430604))

                        .Add(uoption(1256682) & CurrentTransNumber)
                        .Add(uoption(1930278) & CurrentClientCode)
                        .Add(uoption(1256717) & CurrentCommonClientNumber)
                        .Add(uoption(752147) & CurrentFirmNumber)

                        .Add(uoption(3428393) & IIf(chkbankdetails.Checked = True, uoption(2193), uoption(2134)))
                        .Add(uoption(3428424) & IIf(chkDpDetails.Checked = True, uoption(2193), uoption(2134)))
                        .Add(uoption(3428451) & IIf(chkAddressDetails.Checked = True, uoption(2193), uoption(2134)))

                        .Add(uoption(3428488) & IIf(chkContactDetails.Checked = True, uoption(2193), uoption(2134)))

                        .Add(uoption(3428525))
                        .Add(uoption(3428556))

                        .Add(uoption(3428601) & IIf(chkclstatus.Checked = True, uoption(2193), uoption(2134)))
                        .Add(uoption(3428652))
                        .Add(uoption(3428705) & IIf(chkSegmentdetails.Checked = True, uoption(2193), uoption(2134)))

                        .Add(uoption(3428756))
                        .Add(uoption(3428795))
                        .Add(uoption(3428848))

                        .Add(uoption(3428879) & IIf(chkNomineeDetails.Checked = True, uoption(2193), uoption(2134)))
                        .Add(uoption(3428922))
                        .Add(uoption(3428965))
                        .Add(uoption(3428996))
                        .Add(uoption(3429039))

                        .Add(uoption(3429084) & IIf(chkOnlineDiet.Checked = True, uoption(2193), uoption(2134)))
                        .Add(uoption(1846783) & mModeofholding())
                        .Add(uoption(2698561) & mOccupation)
                        .Add(uoption(3429127) & mEduQalification)
                        .Add(uoption(3429164) & mSourceOfWealth)
                        .Add(uoption(3429197) & mPeplinked)
                        .Add(uoption(3429234) & mHeadoffamily)
                        .Add(uoption(742134) & CurrentBranchCode)
                        .Add(uoption(3429263))
                        .Add(uoption(3429302))
                        .Add(uoption(3429351) & Format(Today, uoption(1234036)))

                        .Add(uoption(1256887) & CConDet.mOraadmin)
                        .Add(uoption(3429382) & IIf(chkauthorequest.Checked = True, uoption(2193), uoption(2134)))
                        .Add(uoption(3429431) & IIf(chkAnnualIncome.Checked = True, uoption(2193), uoption(2134)))
                        .Add(uoption(3429478))
                        .Add(uoption(2821476) & mAnnualIncome)

                        .Add(uoption(3429521))

                        .Add(uoption(3429562) & IIf(chkOtherDetails.Checked = True, uoption(2193), uoption(2134)))

                        .Add(uoption(3429595) & IIf(chkProxyDetails.Checked = True, uoption(2193), uoption(2134)))
                        .Add(uoption(3429628) & IIf(chkClientDetails.Checked = True, uoption(2193), uoption(2134)))
                        .Add(uoption(3429667) & IIf(chkMarginTrading.Checked = True, uoption(2193), uoption(2134)))
                        .Add(uoption(3429712) & IIf(chkSebiretain.Checked = True, uoption(2193), uoption(2134)))
                        .Add(uoption(3429755) & IIf(chkpromotional.Checked = True, uoption(2193), uoption(2134)))
                        .Add(uoption(3429806) & IIf(chkMobileTrading.Checked = True, uoption(2193), uoption(2134)))
                        .Add(uoption(3429847) & IIf(chkODINdiet.Checked = True, uoption(2193), uoption(2134)))
                        .Add(uoption(1922680) & IIf(chkSchemecode.Checked = True, uoption(2193), uoption(2134)))

                        .Add(uoption(3429878) & IIf(chkCheckEntry.Checked = True, uoption(2193), uoption(2134)))
                        .Add(uoption(3429917) & mdpms)
                        .Add(uoption(3429954) & CurrentSerialNumber)

                        .Add(uoption(3429985) & IIf(chkUserDefined.Checked = True, uoption(2193), uoption(2134)))
                        .Add(uoption(3430030) & mUserDefinedData)

                        .Add(uoption(3430073) & IIf(chkAdharUpdate.Checked = True, uoption(2193), uoption(2134)))

                        .Add(uoption(3430118) & IIf(chkCategoryChange.Checked = True, uoption(2193), uoption(2134)))
                        .Add(uoption(3430169) & IIf(chkInternetTrading.Checked = True, uoption(2193), uoption(2134)))
                        .Add(uoption(3430222) & IIf(chkkraCoparcener.Checked = True, uoption(2193), uoption(2134)))
                        .Add(uoption(3430279) & mCoparcenerData)
                        .Add(uoption(3430324) & IIf(chkLocationChange.Checked = True, uoption(2193), uoption(2134)))
                    End With

                    sqlstr2 = uoption(3430381)

                End If

            Else

                ' Non-category path, which performs no login check. The four options that set p2
                ' produce a short list with p2 as its action. The special option and any unmatched
                ' text fall through to the long list.
                If leoption.Text = uoption(3327909) Or leoption.Text = uoption(3341281) Or leoption.Text = uoption(3341335) Or leoption.Text = uoption(3341409) Then
                    With mInsBuilder
                        .Add(uoption(68702))
                        .Add(uoption(1256655) & p2)
                        .Add(uoption(1256682) & CurrentTransNumber)
                        .Add(uoption(1256717) & CurrentCommonClientNumber)
                        .Add(uoption(752147) & CurrentFirmNumber)
                        .Add(uoption(752273) & CurrentBranchCode)
                        ' Unlike the special-option short list, a fixed fragment takes the place
                        ' of the status entry, and the remark slot carries the trimmed
                        ' ctxtRejectionRemark text.
                        .Add(uoption(3430627))
                        .Add(uoption(1256805) & ctxtRejectionRemark.Text.Trim)
                        .Add(uoption(1256850))
                        .Add(uoption(1256887) & CConDet.mOraadmin)
                    End With
                    sqlstr2 = uoption(3430501)
                Else
                    With mInsBuilder
                        .Add(uoption(68702))
                        .Add(uoption(3430604))

                        .Add(uoption(1256682) & CurrentTransNumber)
                        .Add(uoption(1930278) & CurrentClientCode)
                        .Add(uoption(1256717) & CurrentCommonClientNumber)
                        .Add(uoption(752147) & CurrentFirmNumber)

                        .Add(uoption(3428393) & IIf(chkbankdetails.Checked = True, uoption(2193), uoption(2134)))
                        .Add(uoption(3428424) & IIf(chkDpDetails.Checked = True, uoption(2193), uoption(2134)))
                        .Add(uoption(3428451) & IIf(chkAddressDetails.Checked = True, uoption(2193), uoption(2134)))

                        .Add(uoption(3428488) & IIf(chkContactDetails.Checked = True, uoption(2193), uoption(2134)))

                        .Add(uoption(3428525))
                        .Add(uoption(3428556))

                        .Add(uoption(3428601) & IIf(chkclstatus.Checked = True, uoption(2193), uoption(2134)))
                        .Add(uoption(3428652))
                        .Add(uoption(3428705) & IIf(chkSegmentdetails.Checked = True, uoption(2193), uoption(2134)))

                        .Add(uoption(3428756))
                        .Add(uoption(3428795))
                        .Add(uoption(3428848))

                        .Add(uoption(3428879) & IIf(chkNomineeDetails.Checked = True, uoption(2193), uoption(2134)))
                        .Add(uoption(3428922))
                        .Add(uoption(3428965))
                        .Add(uoption(3428996))
                        .Add(uoption(3429039))

                        .Add(uoption(3429084) & IIf(chkOnlineDiet.Checked = True, uoption(2193), uoption(2134)))
                        .Add(uoption(1846783) & mModeofholding())
                        .Add(uoption(2698561) & mOccupation)
                        .Add(uoption(3429127) & mEduQalification)
                        .Add(uoption(3429164) & mSourceOfWealth)
                        .Add(uoption(3429197) & mPeplinked)
                        .Add(uoption(3429234) & mHeadoffamily)
                        .Add(uoption(742134) & CurrentBranchCode)
                        .Add(uoption(3429263))
                        .Add(uoption(3429302))
                        ' This branch stamps DateTime.Now using format text uoption(1238486),
                        ' unlike the Today stamp with uoption(1234036) used in the category
                        ' branches.
                        .Add(uoption(3429351) & DateTime.Now.ToString(uoption(1238486)))

                        .Add(uoption(1256887) & CConDet.mOraadmin)
                        .Add(uoption(3429382) & IIf(chkauthorequest.Checked = True, uoption(2193), uoption(2134)))
                        .Add(uoption(3429431) & IIf(chkAnnualIncome.Checked = True, uoption(2193), uoption(2134)))
                        .Add(uoption(3429478))
                        .Add(uoption(2821476) & mAnnualIncome)

                        .Add(uoption(3429521))

                        .Add(uoption(3429562) & IIf(chkOtherDetails.Checked = True, uoption(2193), uoption(2134)))

                        .Add(uoption(3429595) & IIf(chkProxyDetails.Checked = True, uoption(2193), uoption(2134)))
                        .Add(uoption(3429628) & IIf(chkClientDetails.Checked = True, uoption(2193), uoption(2134)))
                        .Add(uoption(3429667) & IIf(chkMarginTrading.Checked = True, uoption(2193), uoption(2134)))
                        .Add(uoption(3429712) & IIf(chkSebiretain.Checked = True, uoption(2193), uoption(2134)))
                        .Add(uoption(3429755) & IIf(chkpromotional.Checked = True, uoption(2193), uoption(2134)))
                        .Add(uoption(3429806) & IIf(chkMobileTrading.Checked = True, uoption(2193), uoption(2134)))
                        .Add(uoption(3429847) & IIf(chkODINdiet.Checked = True, uoption(2193), uoption(2134)))
                        .Add(uoption(1922680) & IIf(chkSchemecode.Checked = True, uoption(2193), uoption(2134)))

                        .Add(uoption(3429878) & IIf(chkCheckEntry.Checked = True, uoption(2193), uoption(2134)))
                        .Add(uoption(3429917) & mdpms)
                        .Add(uoption(3429954) & CurrentSerialNumber)

                        .Add(uoption(3429985) & IIf(chkUserDefined.Checked = True, uoption(2193), uoption(2134)))
                        .Add(uoption(3430030) & mUserDefinedData)

                        .Add(uoption(3430073) & IIf(chkAdharUpdate.Checked = True, uoption(2193), uoption(2134)))

                        .Add(uoption(3430118) & IIf(chkCategoryChange.Checked = True, uoption(2193), uoption(2134)))
                        .Add(uoption(3430169) & IIf(chkInternetTrading.Checked = True, uoption(2193), uoption(2134)))
                        .Add(uoption(3430222) & IIf(chkkraCoparcener.Checked = True, uoption(2193), uoption(2134)))
                        .Add(uoption(3430279) & mCoparcenerData)
                        .Add(uoption(3430324) & IIf(chkLocationChange.Checked = True, uoption(2193), uoption(2134)))
                    End With

                    sqlstr2 = uoption(3430381)

                End If
            End If


            Dim resultdata As Object
            ' Every path that reaches here has set sqlstr2 and filled mInsBuilder. The reply is
            ' kept as Object and is inspected below through late binding.
            resultdata = FnsysQ(sqlstr2, mInsBuilder, CConDet.mOraadmin, CConDet.mOraSqlCon, mFldData(0), 1)

            ' Splitting on the separator text makes Errmsgarr(1) the part after the first
            ' separator, which is shown to the user as the error message.
            Dim Errmsgarr() As String = Split(resultdata, uoption(742841))

            ' A late-bound member of the reply, named by uoption(742805), is read with arguments 0
            ' and 2. If it equals the error status, the message is shown and the function returns
            ' False. Any other non-success value is logged with code 1276 and the form caption,
            ' and the function also returns False.
            If CallByName(resultdata, uoption(742805), CallType.Get, 0, 2) = uoption(70285) Then
                Dim m As DialogResult = CConDet.ShowMsg(Errmsgarr(1), Nothing, MessageBoxButtons.OK, MessageBoxIcon.Asterisk, Me)
                Return False
            ElseIf CallByName(resultdata, uoption(742805), CallType.Get, 0, 2) <> uoption(2104) Then
                logerr(1276, resultdata, Me.Text, uoption(3430666), CConDet.mOraadmin, Nothing)
                Return False
            End If
            ' On success, Replace strips every occurrence of the success token and the separator
            ' from the whole reply. The trimmed remainder goes back to the caller through the
            ' ByRef sqlstr.
            sqlstr = resultdata.ToString.Replace(uoption(2104), "").Replace(uoption(742841), "").Trim
            Return True

        Catch ex As Exception
            ' Exceptions from any step, including the late-bound status read, go to objerr. The
            ' function then ends returning Nothing, with sqlstr unchanged.
            objerr(ex, Me)
        End Try
    End Function
#End Region

End Class
