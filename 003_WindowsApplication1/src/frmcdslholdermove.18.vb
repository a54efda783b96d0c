' Configures the cell editor of a single column in either the nominee grid or the nominee-guardian
' grid held by loUsrCDSLDetails, chosen by the field key in UpdateType and the target in
' NomineeguardianFlag. Plain fields get casing, a length cap, a Tag marker and a Name set on a
' form-level repository item, which is then attached to the column as its ColumnEdit. Lookup
' fields build a select query from AppQueries parts, append a random token and encrypt it when the
' connection type is the service one, run it through OraDbAccess and bind the returned rows to a
' lookup editor. Option Compare Text makes every string equality and Select Case match in this
' file case-insensitive. The grid views and their named columns must exist before NomThirdVal is
' called, and every query case overwrites the shared GlobalVariables.QueryToken.
Option Compare Text
Imports CCMService.Common
Imports CCMService.Entity
Imports CCMService.Authentication
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.Utils
Imports System.Data.SqlClient
Imports DevExpress.XtraReports.UI
Imports System.ServiceModel
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraSpreadsheet
Imports DevExpress.XtraGrid.Columns
Imports System.Data.OleDb
Imports DevExpress.XtraEditors.TextEdit
Imports DevExpress.Utils.Design
Imports DevExpress.Office.Model
Imports TORVEDOR.ZENSATROMiscFunctions
Imports DevExpress.XtraBars
Imports DevExpress.XtraReports
Partial Public Class frmcdslholdermove
    Inherits DevExpress.XtraEditors.XtraForm


#Region "AccountOpeningFunctions"


    ''' <summary>
    ''' Each call configures exactly one field for one grid, so a caller that wants every editor
    ''' ready must call it once per UpdateType key and per flag. An UpdateType that matches no Case,
    ''' or a flag equal to neither the nominee nor the guardian constant, leaves all editors and
    ''' columns unchanged, because the Select has no Case Else and the If chains have no final Else.
    ''' </summary>
    Private Sub NomThirdVal(ByVal UpdateType As String, ByVal NomineeguardianFlag As String)
        ' res is passed as the result-text argument to every SelectTableWith2Params call; RetTable
        ' starts as an empty table and is replaced by the query result only in the lookup cases.
        Dim res As String = String.Empty
        Dim SelectQuery As String = String.Empty
        Dim RetTable As DataTable = New DataTable
        ' SelectQuery starts empty so the lookup cases can append their parts with +=; the status
        ' cases assign their first part with = instead, which yields the same text because the
        ' string is empty at that point.
        SelectQuery = ""

        ' Under Option Compare Text an UpdateType that differs from a constant only in letter case
        ' still selects that Case, and the same holds for the flag comparisons inside each Case.
        Select Case UpdateType
            Case AppConstants.AppSetConstants.FORMCONST_F_NOMFNAME_INS
                ' Nominee first name: the only name field with a 100-character cap, and marked
                ' with the mandatory Tag.
                If NomineeguardianFlag = AppConstants.AppSetConstants.FORMCONST_NOMINEE Then
                    ' Upper casing converts letters as they are typed, so a name keyed in as
                    ' "ravi" is held in the cell as "RAVI".
                    repolenomfname.CharacterCasing = CharacterCasing.Upper
                    ' MaxLength limits typed characters; first names allow 100, while the middle
                    ' and last names below allow 30 each.
                    repolenomfname.MaxLength = 100
                    ' Tag carries the AppSetConstants marker for the field: name, reason, ISD and
                    ' relationship-id editors get FORMCONST_MAND, address lines get
                    ' FORMCONST_NONMAND, and PAN, email, UID, pin and city get their own validate
                    ' markers.
                    repolenomfname.Tag = AppConstants.AppSetConstants.FORMCONST_MAND
                    repolenomfname.Name = AppConstants.AppSetConstants.FORMCONST_NOMFNAME_INS
                    ' Assigning ColumnEdit is what makes the grid column use this item; the
                    ' property settings above do nothing for the column until this line runs.
                    loUsrCDSLDetails.grvwcdslnominee.Columns(AppConstants.CDSL_GRID_ColName_NomineeName).ColumnEdit = repolenomfname
                ElseIf NomineeguardianFlag = AppConstants.AppSetConstants.FORMCONST_NOMINEEGAURDIAN Then
                    ' The guardian branch mirrors the nominee branch on its own repository item
                    ' and targets the grvwcdslnmguardian view, so the two grids are configured
                    ' independently of each other.
                    repolenomguarfname.CharacterCasing = CharacterCasing.Upper
                    repolenomguarfname.MaxLength = 100
                    repolenomguarfname.Tag = AppConstants.AppSetConstants.FORMCONST_MAND
                    repolenomguarfname.Name = AppConstants.AppSetConstants.FORMCONST_NOMFGUARFNAME_INS
                    loUsrCDSLDetails.grvwcdslnmguardian.Columns(AppConstants.CDSL_GRDVW_NMGUARDIAN_COLNAME).ColumnEdit = repolenomguarfname
                End If

            ' Middle name: same pattern as the first name but capped at 30 characters, with the
            ' mandatory Tag in both grids.
            Case AppConstants.AppSetConstants.FORMCONST_M_NOMMNAME_INS
                If NomineeguardianFlag = AppConstants.AppSetConstants.FORMCONST_NOMINEE Then
                    repolenommname.CharacterCasing = CharacterCasing.Upper
                    ' A 30-character cap means a 31st keystroke in the cell is refused rather than
                    ' truncated later.
                    repolenommname.MaxLength = 30
                    repolenommname.Tag = AppConstants.AppSetConstants.FORMCONST_MAND
                    repolenommname.Name = AppConstants.AppSetConstants.FORMCONST_NOMMNAME_INS
                    loUsrCDSLDetails.grvwcdslnominee.Columns(AppConstants.CDSL_GRID_ColName_NomineeMName).ColumnEdit = repolenommname
                ElseIf NomineeguardianFlag = AppConstants.AppSetConstants.FORMCONST_NOMINEEGAURDIAN Then
                    repolenomguarmname.CharacterCasing = CharacterCasing.Upper
                    repolenomguarmname.MaxLength = 30
                    repolenomguarmname.Tag = AppConstants.AppSetConstants.FORMCONST_MAND
                    repolenomguarmname.Name = AppConstants.AppSetConstants.FORMCONST_NOMGUARMNAME_INS
                    loUsrCDSLDetails.grvwcdslnmguardian.Columns(AppConstants.CDSL_GRDVW_NMGUARDIAN_COLMNAME).ColumnEdit = repolenomguarmname
                End If

            ' Last name: 30 characters, upper case, mandatory Tag.
            Case AppConstants.AppSetConstants.FORMCONST_L_NOMLNAME_INS
                If NomineeguardianFlag = AppConstants.AppSetConstants.FORMCONST_NOMINEE Then
                    repolenomlname.CharacterCasing = CharacterCasing.Upper
                    repolenomlname.MaxLength = 30
                    repolenomlname.Tag = AppConstants.AppSetConstants.FORMCONST_MAND
                    repolenomlname.Name = AppConstants.AppSetConstants.FORMCONST_NOMLNAME_INS
                    loUsrCDSLDetails.grvwcdslnominee.Columns(AppConstants.CDSL_GRID_ColName_NomineeLName).ColumnEdit = repolenomlname
                ElseIf NomineeguardianFlag = AppConstants.AppSetConstants.FORMCONST_NOMINEEGAURDIAN Then
                    repolenomlname.CharacterCasing = CharacterCasing.Upper
                    repolenomlname.MaxLength = 30
                    repolenomlname.Tag = AppConstants.AppSetConstants.FORMCONST_MAND
                    repolenomlname.Name = AppConstants.AppSetConstants.FORMCONST_NOMLNAME_INS
                    loUsrCDSLDetails.grvwcdslnmguardian.Columns(AppConstants.CDSL_GRDVW_NMGUARDIAN_LName).ColumnEdit = repolenomlname
                End If

            Case AppConstants.AppSetConstants.FORMCONST_ADDR1_INS
                If NomineeguardianFlag = AppConstants.AppSetConstants.FORMCONST_NOMINEE Then
                    repolenomadd1.CharacterCasing = CharacterCasing.Upper
                    repolenomadd1.MaxLength = 55
                    repolenomadd1.Tag = AppConstants.AppSetConstants.FORMCONST_NONMAND
                    repolenomadd1.Name = AppConstants.AppSetConstants.FORMCONST_NOMADD1_INS
                    loUsrCDSLDetails.grvwcdslnominee.Columns(AppConstants.CDSL_GRID_ColName_NomineeAdd1).ColumnEdit = repolenomadd1
                ElseIf NomineeguardianFlag = AppConstants.AppSetConstants.FORMCONST_NOMINEEGAURDIAN Then
                    repolenomguaradd1.CharacterCasing = CharacterCasing.Upper
                    repolenomguaradd1.MaxLength = 55
                    repolenomguaradd1.Tag = AppConstants.AppSetConstants.FORMCONST_NONMAND
                    repolenomguaradd1.Name = AppConstants.AppSetConstants.FORMCONST_NOMGUARADD1_INS
                    loUsrCDSLDetails.grvwcdslnmguardian.Columns(AppConstants.CDSL_GRDVW_NMGUARDIAN_ADDRESS1).ColumnEdit = repolenomguaradd1
                End If

            Case AppConstants.AppSetConstants.FORMCONST_ADDR2_INS
                If NomineeguardianFlag = AppConstants.AppSetConstants.FORMCONST_NOMINEE Then
                    repolenomadd2.CharacterCasing = CharacterCasing.Upper
                    repolenomadd2.MaxLength = 55
                    repolenomadd2.Tag = AppConstants.AppSetConstants.FORMCONST_NONMAND
                    repolenomadd2.Name = AppConstants.AppSetConstants.FORMCONST_NOMADD2_INS
                    loUsrCDSLDetails.grvwcdslnominee.Columns(AppConstants.CDSL_GRID_ColName_NomineeAdd2).ColumnEdit = repolenomadd2
                ElseIf NomineeguardianFlag = AppConstants.AppSetConstants.FORMCONST_NOMINEEGAURDIAN Then
                    repolenomguaradd2.CharacterCasing = CharacterCasing.Upper
                    repolenomguaradd2.MaxLength = 55
                    repolenomguaradd2.Tag = AppConstants.AppSetConstants.FORMCONST_NONMAND
                    repolenomguaradd2.Name = AppConstants.AppSetConstants.FORMCONST_NOMGUARADD2_INS
                    loUsrCDSLDetails.grvwcdslnmguardian.Columns(AppConstants.CDSL_GRDVW_NMGUARDIAN_ADDRESS2).ColumnEdit = repolenomguaradd2
                End If

            Case AppConstants.AppSetConstants.FORMCONST_ADDR3_INS
                If NomineeguardianFlag = AppConstants.AppSetConstants.FORMCONST_NOMINEE Then
                    repolenomadd3.CharacterCasing = CharacterCasing.Upper
                    repolenomadd3.MaxLength = 55
                    repolenomadd3.Tag = AppConstants.AppSetConstants.FORMCONST_NONMAND
                    repolenomadd3.Name = AppConstants.AppSetConstants.FORMCONST_NOMADD3_INS
                    loUsrCDSLDetails.grvwcdslnominee.Columns(AppConstants.CDSL_GRID_ColName_NomineeAdd3).ColumnEdit = repolenomadd3
                ElseIf NomineeguardianFlag = AppConstants.AppSetConstants.FORMCONST_NOMINEEGAURDIAN Then
                    repolenomguaradd3.CharacterCasing = CharacterCasing.Upper
                    repolenomguaradd3.MaxLength = 55
                    repolenomguaradd3.Tag = AppConstants.AppSetConstants.FORMCONST_NONMAND
                    repolenomguaradd3.Name = AppConstants.AppSetConstants.FORMCONST_NOMGUARADD3_INS
                    loUsrCDSLDetails.grvwcdslnmguardian.Columns(AppConstants.CDSL_GRDVW_NMGUARDIAN_ADDRESS3).ColumnEdit = repolenomguaradd3
                End If

            ' PAN: 10 characters, forced to upper case, tagged with FORMCONST_PAN_VALIDATE for
            ' both grids.
            Case AppConstants.AppSetConstants.FORMCONST_PAN_INS
                If NomineeguardianFlag = AppConstants.AppSetConstants.FORMCONST_NOMINEE Then
                    repolenomPan.CharacterCasing = CharacterCasing.Upper
                    ' With a 10-character cap and upper casing, a value typed in lower case is
                    ' held upper-case and an eleventh keystroke is refused, so the editor alone
                    ' already bounds the length.
                    repolenomPan.MaxLength = 10
                    repolenomPan.Tag = AppConstants.AppSetConstants.FORMCONST_PAN_VALIDATE
                    repolenomPan.Name = AppConstants.AppSetConstants.FORMCONST_NOMPAN_INS
                    loUsrCDSLDetails.grvwcdslnominee.Columns(AppConstants.CDSL_GRID_ColName_NomineePAN).ColumnEdit = repolenomPan
                ElseIf NomineeguardianFlag = AppConstants.AppSetConstants.FORMCONST_NOMINEEGAURDIAN Then
                    repolenomguarPan.CharacterCasing = CharacterCasing.Upper
                    repolenomguarPan.MaxLength = 10
                    repolenomguarPan.Tag = AppConstants.AppSetConstants.FORMCONST_PAN_VALIDATE
                    repolenomguarPan.Name = AppConstants.AppSetConstants.FORMCONST_NOMGUARPAN_INS
                    loUsrCDSLDetails.grvwcdslnmguardian.Columns(AppConstants.CDSL_GRDVW_NMGUARDIAN_PAN).ColumnEdit = repolenomguarPan
                End If

            ' Email: 50 characters, tagged with FORMCONST_EMAIL_VALIDATE.
            Case AppConstants.AppSetConstants.FORMCONST_EMAIL_INS
                If NomineeguardianFlag = AppConstants.AppSetConstants.FORMCONST_NOMINEE Then
                    repolenomEmail.CharacterCasing = CharacterCasing.Lower
                    repolenomEmail.MaxLength = 50
                    repolenomEmail.Tag = AppConstants.AppSetConstants.FORMCONST_EMAIL_VALIDATE
                    repolenomEmail.Name = AppConstants.AppSetConstants.FORMCONST_NOMEMAIL_INS
                    loUsrCDSLDetails.grvwcdslnominee.Columns(AppConstants.CDSL_GRID_ColName_NomineeEmail).ColumnEdit = repolenomEmail
                ElseIf NomineeguardianFlag = AppConstants.AppSetConstants.FORMCONST_NOMINEEGAURDIAN Then
                    repolenomguarEmail.CharacterCasing = CharacterCasing.Lower
                    repolenomguarEmail.MaxLength = 50
                    repolenomguarEmail.Tag = AppConstants.AppSetConstants.FORMCONST_EMAIL_VALIDATE
                    repolenomguarEmail.Name = AppConstants.AppSetConstants.FORMCONST_NOMGUAREMAIL_INS
                    loUsrCDSLDetails.grvwcdslnmguardian.Columns(AppConstants.CDSL_GRDVW_NMGUARDIAN_EMAIL).ColumnEdit = repolenomguarEmail
                End If

            ' Phone: 17 characters, upper case, tagged FORMCONST_PHONE_INS.
            Case AppConstants.AppSetConstants.FORMCONST_PHONENO_INS
                If NomineeguardianFlag = AppConstants.AppSetConstants.FORMCONST_NOMINEE Then
                    repolenomPhone.CharacterCasing = CharacterCasing.Upper
                    repolenomPhone.MaxLength = 17
                    ' FORMCONST_PHONE_INS is also the Tag given to the per-share, driving licence,
                    ' passport/OCI and fax editors further down, so anything keyed on this Tag
                    ' treats all of them alike.
                    repolenomPhone.Tag = AppConstants.AppSetConstants.FORMCONST_PHONE_INS
                    repolenomPhone.Name = AppConstants.AppSetConstants.FORMCONST_NOMPHONE_INS
                    loUsrCDSLDetails.grvwcdslnominee.Columns(AppConstants.CDSL_GRID_ColName_NomineePhone).ColumnEdit = repolenomPhone
                ElseIf NomineeguardianFlag = AppConstants.AppSetConstants.FORMCONST_NOMINEEGAURDIAN Then
                    repolenomguarPhone.CharacterCasing = CharacterCasing.Upper
                    repolenomguarPhone.MaxLength = 17
                    repolenomguarPhone.Tag = AppConstants.AppSetConstants.FORMCONST_PHONE_INS
                    repolenomguarPhone.Name = AppConstants.AppSetConstants.FORMCONST_NOMGUARPHONE_INS
                    loUsrCDSLDetails.grvwcdslnmguardian.Columns(AppConstants.CDSL_GRDVW_NMGUARDIAN_PHONE).ColumnEdit = repolenomguarPhone
                End If

            ' UID: 12 characters, upper case, tagged with FORMCONST_UID_VALIDATE in both grids.
            Case AppConstants.AppSetConstants.FORMCONST_UID_INS
                If NomineeguardianFlag = AppConstants.AppSetConstants.FORMCONST_NOMINEE Then
                    repolenomUID.CharacterCasing = CharacterCasing.Upper
                    repolenomUID.MaxLength = 12
                    repolenomUID.Tag = AppConstants.AppSetConstants.FORMCONST_UID_VALIDATE
                    repolenomUID.Name = AppConstants.AppSetConstants.FORMCONST_NOMUID_INS
                    loUsrCDSLDetails.grvwcdslnominee.Columns(AppConstants.CDSL_GRID_ColName_NomineeUID).ColumnEdit = repolenomUID
                ElseIf NomineeguardianFlag = AppConstants.AppSetConstants.FORMCONST_NOMINEEGAURDIAN Then
                    repolenomguarUID.CharacterCasing = CharacterCasing.Upper
                    repolenomguarUID.MaxLength = 12
                    repolenomguarUID.Tag = AppConstants.AppSetConstants.FORMCONST_UID_VALIDATE
                    repolenomguarUID.Name = AppConstants.AppSetConstants.FORMCONST_NOMGUARUID_INS
                    loUsrCDSLDetails.grvwcdslnmguardian.Columns(AppConstants.CDSL_GRDVW_NMGUARDIAN_UID).ColumnEdit = repolenomguarUID
                End If

            ' Percentage share: a plain text editor with a 100-character cap; no numeric mask or
            ' range is applied here, so the editor itself does not restrict the share to any
            ' numeric range.
            Case AppConstants.AppSetConstants.FORMCONST_PERSHARE_INS
                If NomineeguardianFlag = AppConstants.AppSetConstants.FORMCONST_NOMINEE Then
                    repolenomPerShare.CharacterCasing = CharacterCasing.Upper
                    repolenomPerShare.MaxLength = 100
                    repolenomPerShare.Tag = AppConstants.AppSetConstants.FORMCONST_PHONE_INS
                    repolenomPerShare.Name = AppConstants.AppSetConstants.FORMCONST_NOMPERSHARE_INS
                    loUsrCDSLDetails.grvwcdslnominee.Columns(AppConstants.CDSL_GRID_ColName_NomineePerShare).ColumnEdit = repolenomPerShare
                ElseIf NomineeguardianFlag = AppConstants.AppSetConstants.FORMCONST_NOMINEEGAURDIAN Then
                    repolenomguarPerShare.CharacterCasing = CharacterCasing.Upper
                    repolenomguarPerShare.MaxLength = 100
                    repolenomguarPerShare.Tag = AppConstants.AppSetConstants.FORMCONST_PHONE_INS
                    repolenomguarPerShare.Name = AppConstants.AppSetConstants.FORMCONST_NOMGUARPERSHARE_INS
                    loUsrCDSLDetails.grvwcdslnmguardian.Columns(AppConstants.CDSL_GRDVW_NMGUARDIAN_PERSHARE).ColumnEdit = repolenomguarPerShare
                End If

            ' Reason: capped at 6 characters and marked mandatory, for both grids.
            Case AppConstants.AppSetConstants.FORMCONST_REASON_INS
                If NomineeguardianFlag = AppConstants.AppSetConstants.FORMCONST_NOMINEE Then
                    repolenomReason.CharacterCasing = CharacterCasing.Upper
                    repolenomReason.MaxLength = 6
                    repolenomReason.Tag = AppConstants.AppSetConstants.FORMCONST_MAND
                    repolenomReason.Name = AppConstants.AppSetConstants.FORMCONST_NOMREASON_INS
                    loUsrCDSLDetails.grvwcdslnominee.Columns(AppConstants.CDSL_GRID_ColName_NomineeReason).ColumnEdit = repolenomReason
                ElseIf NomineeguardianFlag = AppConstants.AppSetConstants.FORMCONST_NOMINEEGAURDIAN Then
                    repolenomguarReason.CharacterCasing = CharacterCasing.Upper
                    repolenomguarReason.MaxLength = 6
                    repolenomguarReason.Tag = AppConstants.AppSetConstants.FORMCONST_MAND
                    repolenomguarReason.Name = AppConstants.AppSetConstants.FORMCONST_NOMGUARREASON_INS
                    loUsrCDSLDetails.grvwcdslnmguardian.Columns(AppConstants.CDSL_GRDVW_NMGUARDIAN_REASON).ColumnEdit = repolenomguarReason
                End If

            ' Driving licence: configured only for the nominee grid; passing the guardian flag
            ' with this key changes nothing.
            Case AppConstants.AppSetConstants.FORMCONST_NOMINEE_DL_INS
                If NomineeguardianFlag = AppConstants.AppSetConstants.FORMCONST_NOMINEE Then
                    repoleNomDrivingLic.CharacterCasing = CharacterCasing.Upper
                    ' Driving licence and passport/OCI numbers share a 20-character cap.
                    repoleNomDrivingLic.MaxLength = 20
                    repoleNomDrivingLic.Tag = AppConstants.AppSetConstants.FORMCONST_PHONE_INS
                    repoleNomDrivingLic.Name = AppConstants.AppSetConstants.FORMCONST_NOMPERSHARE_INS
                    loUsrCDSLDetails.grvwcdslnominee.Columns(AppConstants.CDSL_GRID_ColName_NomineeDL).ColumnEdit = repoleNomDrivingLic
                End If

            ' Passport or OCI card: nominee grid only, 20 characters, upper case.
            Case AppConstants.AppSetConstants.FORMCONST_NOMINEE_PASSOCI_INS
                If NomineeguardianFlag = AppConstants.AppSetConstants.FORMCONST_NOMINEE Then
                    repoleNomPassportOCI.CharacterCasing = CharacterCasing.Upper
                    repoleNomPassportOCI.MaxLength = 20
                    repoleNomPassportOCI.Tag = AppConstants.AppSetConstants.FORMCONST_PHONE_INS
                    repoleNomPassportOCI.Name = AppConstants.AppSetConstants.FORMCONST_NOMPERSHARE_INS
                    loUsrCDSLDetails.grvwcdslnominee.Columns(AppConstants.CDSL_GRID_ColName_NomineePassportOrOCICard).ColumnEdit = repoleNomPassportOCI
                End If

            ' Relationship id: nominee grid only, 16 characters, mandatory Tag.
            Case AppConstants.AppSetConstants.FORMCONST_RELATIONID_INS
                If NomineeguardianFlag = AppConstants.AppSetConstants.FORMCONST_NOMINEE Then
                    repolenomRelid.CharacterCasing = CharacterCasing.Upper
                    repolenomRelid.MaxLength = 16
                    repolenomRelid.Tag = AppConstants.AppSetConstants.FORMCONST_MAND
                    repolenomRelid.Name = AppConstants.AppSetConstants.FORMCONST_NOMRELID_INS
                    loUsrCDSLDetails.grvwcdslnominee.Columns(AppConstants.CDSL_GRID_ColName_NomineeRelationshipID).ColumnEdit = repolenomRelid
                End If

            ' Date of birth: nominee grid only; this editor gets formats and a mask but no
            ' MaxLength or Tag.
            Case AppConstants.AppSetConstants.FORMCONST_DOB
                If NomineeguardianFlag = AppConstants.AppSetConstants.FORMCONST_NOMINEE Then
                    repolenomdob.CharacterCasing = CharacterCasing.Upper
                    repolenomdob.DisplayFormat.FormatType = DevExpress.Utils.FormatType.DateTime
                    ' Display and edit formats share the dd-MMM-yyyy pattern, so a date looks the
                    ' same while viewed and while edited; for example the fifth of March 2001
                    ' appears as 05-Mar-2001 under an English culture, the month abbreviation
                    ' following the current culture.
                    repolenomdob.DisplayFormat.FormatString = "dd-MMM-yyyy"
                    repolenomdob.EditFormat.FormatType = DevExpress.Utils.FormatType.DateTime
                    repolenomdob.EditFormat.FormatString = "dd-MMM-yyyy"
                    ' The edit mask uses the same dd-MMM-yyyy pattern so typed input is shaped
                    ' like the displayed value.
                    repolenomdob.EditMask = "dd-MMM-yyyy"
                    repolenomdob.Name = AppConstants.AppSetConstants.FORMCONST_NOMDOB_INS
                    loUsrCDSLDetails.grvwcdslnominee.Columns(AppConstants.CDSL_GRID_ColName_NomineeDOB).ColumnEdit = repolenomdob
                End If

            ' ISD code: 100 characters, upper case, mandatory Tag, with separate items for nominee
            ' and guardian.
            Case AppConstants.AppSetConstants.FORMCONST_ISD
                If NomineeguardianFlag = AppConstants.AppSetConstants.FORMCONST_NOMINEE Then
                    repolenomISD.CharacterCasing = CharacterCasing.Upper
                    repolenomISD.MaxLength = 100
                    repolenomISD.Tag = AppConstants.AppSetConstants.FORMCONST_MAND
                    repolenomISD.Name = AppConstants.AppSetConstants.FORMCONST_NOMISD_INS
                    loUsrCDSLDetails.grvwcdslnominee.Columns(AppConstants.CDSL_GRID_ColName_NomineeRelationshipID).ColumnEdit = repolenomISD
                ElseIf NomineeguardianFlag = AppConstants.AppSetConstants.FORMCONST_NOMINEEGAURDIAN Then
                    repolenomguarISD.CharacterCasing = CharacterCasing.Upper
                    repolenomguarISD.MaxLength = 100
                    repolenomguarISD.Tag = AppConstants.AppSetConstants.FORMCONST_MAND
                    repolenomguarISD.Name = AppConstants.AppSetConstants.FORMCONST_NOMGUARISD_INS
                    loUsrCDSLDetails.grvwcdslnmguardian.Columns(AppConstants.CDSL_GRDVW_NMGUARDIAN_PERSHARE).ColumnEdit = repolenomguarISD
                End If

            ' UID verification is a check box rather than a text field, for both grids.
            Case AppConstants.AppSetConstants.FORMCONST_UIDVERIFICATION
                If NomineeguardianFlag = AppConstants.AppSetConstants.FORMCONST_NOMINEE Then
                    repolenomuidverification.AutoHeight = False
                    ' With NullStyle Grayed, a cell whose value is null shows the box in its
                    ' grayed state instead of unchecked.
                    repolenomuidverification.NullStyle = DevExpress.XtraEditors.Controls.StyleIndeterminate.Grayed
                    ' A ticked box corresponds to "Y", while both the unchecked and grayed states
                    ' correspond to "N", so the editor maps its three visual states onto just two
                    ' stored strings.
                    repolenomuidverification.ValueChecked = "Y"
                    repolenomuidverification.ValueGrayed = "N"
                    repolenomuidverification.ValueUnchecked = "N"
                    repolenomuidverification.Name = AppConstants.AppSetConstants.FORMCONST_NOMUIDVERIFCN_INS
                    loUsrCDSLDetails.grvwcdslnominee.Columns(AppConstants.CDSL_GRID_ColName_NomineeUIDVerification).ColumnEdit = repolenomuidverification
                ElseIf NomineeguardianFlag = AppConstants.AppSetConstants.FORMCONST_NOMINEEGAURDIAN Then
                    repolenomguaruidverification.AutoHeight = False
                    repolenomguaruidverification.NullStyle = DevExpress.XtraEditors.Controls.StyleIndeterminate.Grayed
                    repolenomguaruidverification.ValueChecked = "Y"
                    repolenomguaruidverification.ValueGrayed = "N"
                    repolenomguaruidverification.ValueUnchecked = "N"
                    repolenomguaruidverification.Name = AppConstants.AppSetConstants.FORMCONST_NOMGUARUIDVERIFCN_INS
                    loUsrCDSLDetails.grvwcdslnmguardian.Columns(AppConstants.CDSL_GRDVW_NMGUARDIAN_UIDVERIFIED).ColumnEdit = repolenomguaruidverification
                End If

            ' Fax: 15 characters, upper case, with the phone Tag, in both grids.
            Case AppConstants.AppSetConstants.FORMCONST_FAX_INS
                If NomineeguardianFlag = AppConstants.AppSetConstants.FORMCONST_NOMINEE Then
                    repolenomFax.CharacterCasing = CharacterCasing.Upper
                    repolenomFax.MaxLength = 15
                    repolenomFax.Tag = AppConstants.AppSetConstants.FORMCONST_PHONE_INS
                    repolenomFax.Name = AppConstants.AppSetConstants.FORMCONST_NOMFAX_INS
                    loUsrCDSLDetails.grvwcdslnominee.Columns(AppConstants.CDSL_GRID_ColName_NomineeFax).ColumnEdit = repolenomFax
                ElseIf NomineeguardianFlag = AppConstants.AppSetConstants.FORMCONST_NOMINEEGAURDIAN Then
                    repolenomguarFax.CharacterCasing = CharacterCasing.Upper
                    repolenomguarFax.MaxLength = 15
                    repolenomguarFax.Tag = AppConstants.AppSetConstants.FORMCONST_PHONE_INS
                    repolenomguarFax.Name = AppConstants.AppSetConstants.FORMCONST_NOMGUARFAX_INS
                    loUsrCDSLDetails.grvwcdslnmguardian.Columns(AppConstants.CDSL_GRDVW_NMGUARIAN_FAX).ColumnEdit = repolenomguarFax
                End If

            ' Country lookup for whichever grid the flag names; the query text is the two country
            ' AppQueries parts joined together.
            Case AppConstants.AppSetConstants.FORMCONST_COUNTRY_SELECT
                SelectQuery += AppQueries.CDSL_QRY_Select_CntryDesc
                SelectQuery += AppQueries.CDSL_QRY_Select_CntryDesc_Part2
                ' Only when ConnectionType equals CONNTYPE_SERVICE is the query altered; any other
                ' connection type sends the joined text unchanged.
                If GlobalVariables.ConnectionType = AppConstants.CONNTYPE_SERVICE Then
                    ' Rnd returns a Single from 0 up to but not including 1, and CStr turns it
                    ' into text; storing it in GlobalVariables.QueryToken replaces whatever token
                    ' an earlier query left there.
                    GlobalVariables.QueryToken = CStr(Rnd())
                    ' The token is appended after QUERY_TOKEN_SEPARATOR before encryption, so it
                    ' travels inside the encrypted text rather than beside it.
                    SelectQuery = SelectQuery & AppConstants.QUERY_TOKEN_SEPARATOR & GlobalVariables.QueryToken
                    ' The plain query including its token is logged at Debug level before
                    ' encryption, and the encrypted form is logged after it, each with its own
                    ' prefix.
                    Logger.WriteLog(LogCategory.Debug, AppConstants.LOG_QUERY_PREFIX & SelectQuery)
                    ' EncryptSql replaces SelectQuery with its encrypted form, so the database
                    ' call below receives only the encrypted text on the service path.
                    SelectQuery = CommonCryptoEngine.EncryptSql(SelectQuery, "YOUR_SQL_ENCRYPTION_KEY")
                    Logger.WriteLog(LogCategory.Debug, AppConstants.LOG_ENCQUERY_PREFIX & SelectQuery)
                End If

                ' ConnectionKey is passed for both key arguments and the first entry of
                ' ServerNames is used, so ServerNames must hold at least one element; the same
                ' ConnectionType that decided the encryption step is handed on to the call.
                RetTable = OraDbAccess.SelectTableWith2Params(SelectQuery, GlobalVariables.ConnectionKey, GlobalVariables.ConnectionKey, GlobalVariables.ServerNames(0), res, GlobalVariables.ConnectionType)
                ' A Nothing table skips both binding and Dispose, leaving the country column with
                ' whatever editor it had before this call.
                If Not RetTable Is Nothing Then
                    ' With zero rows the lookup is not rebound, so an empty country list never
                    ' replaces an earlier populated one, yet the table is still disposed below.
                    If RetTable.Rows.Count > 0 Then

                        If NomineeguardianFlag = AppConstants.AppSetConstants.FORMCONST_NOMINEE Then
                            With repolenomcountry
                                .CharacterCasing = CharacterCasing.Upper
                                ' Both country editors get the literal AccessibleName "From
                                ' Update" alongside upper casing.
                                .AccessibleName = "From Update"
                                ' Clearing DataSource before assigning the new view drops any
                                ' earlier binding, so running this case again swaps in the freshly
                                ' loaded country list.
                                .DataSource = Nothing
                                .DataSource = RetTable.DefaultView
                                ' CNTRYDESC serves as both display and value member, so the cell
                                ' stores exactly the description the user picks.
                                .DisplayMember = "CNTRYDESC"
                                .ValueMember = "CNTRYDESC"
                                .AutoHeight = False
                                ' AutoComplete with ImmediatePopup opens the list as the user
                                ' types and jumps to a matching entry; Space closes the list, and
                                ' HideTextEditor stops free text, so the value can only come from
                                ' the list.
                                .AutoComplete = True
                                .ImmediatePopup = True
                                .CloseUpKey = New KeyShortcut(Keys.Space)
                                .TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.HideTextEditor
                                ' Empty NullText makes a cell with no value show blank rather than
                                ' placeholder text.
                                .NullText = ""
                                loUsrCDSLDetails.grvwcdslnominee.Columns(AppConstants.CDSL_GRID_ColName_NomineeCountry).ColumnEdit = repolenomcountry
                            End With
                        ElseIf NomineeguardianFlag = AppConstants.AppSetConstants.FORMCONST_NOMINEEGAURDIAN Then
                            ' The guardian branch binds the same query result to its own country
                            ' editor and guardian column.
                            With repolenomguarcountry
                                .CharacterCasing = CharacterCasing.Upper
                                .AccessibleName = "From Update"
                                .DataSource = Nothing
                                .DataSource = RetTable.DefaultView
                                .DisplayMember = "CNTRYDESC"
                                .ValueMember = "CNTRYDESC"
                                .AutoHeight = False
                                .AutoComplete = True
                                .ImmediatePopup = True
                                .CloseUpKey = New KeyShortcut(Keys.Space)
                                .TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.HideTextEditor
                                .NullText = ""
                                loUsrCDSLDetails.grvwcdslnmguardian.Columns(AppConstants.CDSL_GRDVW_NMGUARDIAN_COUNTRY).ColumnEdit = repolenomguarcountry
                            End With
                        End If
                    End If
                    ' The table is disposed after any binding, whether or not it returned rows.
                    RetTable.Dispose()
                End If

            ' Pin code: 6 characters, upper case, FORMCONST_PINCODE_VALIDATE Tag; AccessibleName
            ' and Name both take a DB_ VALINFO constant, one for the nominee and a separate one
            ' for the guardian.
            Case AppConstants.AppSetConstants.FORMCONST_PINCODE_INS
                If NomineeguardianFlag = AppConstants.AppSetConstants.FORMCONST_NOMINEE Then
                    With repolenomPin
                        .CharacterCasing = CharacterCasing.Upper
                        .AccessibleName = AppConstants.DB_PINCODE_INS_VALINFO
                        ' A 6-character cap means a six-digit pin fills the cell exactly and a
                        ' seventh keystroke is refused.
                        .MaxLength = 6
                        .Tag = AppConstants.AppSetConstants.FORMCONST_PINCODE_VALIDATE
                        .Name = AppConstants.DB_PINCODE_INS_VALINFO
                        loUsrCDSLDetails.grvwcdslnominee.Columns(AppConstants.CDSL_GRID_ColName_NomineePin).ColumnEdit = repolenomPin
                    End With
                ElseIf NomineeguardianFlag = AppConstants.AppSetConstants.FORMCONST_NOMINEEGAURDIAN Then
                    With repolenomguarPin
                        .CharacterCasing = CharacterCasing.Upper
                        .AccessibleName = AppConstants.DB_GUARDIAN_PINCODE_INS_VALINFO
                        .MaxLength = 6
                        .Tag = AppConstants.AppSetConstants.FORMCONST_PINCODE_VALIDATE
                        .Name = AppConstants.DB_GUARDIAN_PINCODE_INS_VALINFO
                        loUsrCDSLDetails.grvwcdslnmguardian.Columns(AppConstants.CDSL_GRDVW_NMGUARDIAN_PIN).ColumnEdit = repolenomguarPin
                    End With
                End If

            ' State: 10 characters, upper case, Name set; neither branch assigns a Tag to the
            ' state editors.
            Case AppConstants.AppSetConstants.FORMCONST_STATE_INS
                If NomineeguardianFlag = AppConstants.AppSetConstants.FORMCONST_NOMINEE Then
                    repolenomState.CharacterCasing = CharacterCasing.Upper
                    repolenomState.MaxLength = 10
                    repolenomState.Name = AppConstants.AppSetConstants.FORMCONST_NOMSTATE_INS
                    loUsrCDSLDetails.grvwcdslnominee.Columns(AppConstants.CDSL_GRID_ColName_NomineeState).ColumnEdit = repolenomState
                ElseIf NomineeguardianFlag = AppConstants.AppSetConstants.FORMCONST_NOMINEEGAURDIAN Then
                    repolenomguarState.CharacterCasing = CharacterCasing.Upper
                    repolenomguarState.MaxLength = 10
                    repolenomguarState.Name = AppConstants.AppSetConstants.FORMCONST_NOMGUARSTATE_INS
                    loUsrCDSLDetails.grvwcdslnmguardian.Columns(AppConstants.CDSL_GRDVW_NMGUARDIAN_STATE).ColumnEdit = repolenomguarState
                End If

            ' City: 25 characters, upper case, FORMCONST_CITY_VALIDATE Tag, in both grids.
            Case AppConstants.AppSetConstants.FORMCONST_CITYCHANGE
                If NomineeguardianFlag = AppConstants.AppSetConstants.FORMCONST_NOMINEE Then
                    repolenomCity.CharacterCasing = CharacterCasing.Upper
                    repolenomCity.MaxLength = 25
                    repolenomCity.Tag = AppConstants.AppSetConstants.FORMCONST_CITY_VALIDATE
                    repolenomCity.Name = AppConstants.AppSetConstants.FORMCONST_NOMCITY_INS
                    loUsrCDSLDetails.grvwcdslnominee.Columns(AppConstants.CDSL_GRID_ColName_NomineeCity).ColumnEdit = repolenomCity
                ElseIf NomineeguardianFlag = AppConstants.AppSetConstants.FORMCONST_NOMINEEGAURDIAN Then
                    repolenomguarCity.CharacterCasing = CharacterCasing.Upper
                    repolenomguarCity.MaxLength = 25
                    repolenomguarCity.Tag = AppConstants.AppSetConstants.FORMCONST_CITY_VALIDATE
                    repolenomguarCity.Name = AppConstants.AppSetConstants.FORMCONST_NOMGUARCITY_INS
                    loUsrCDSLDetails.grvwcdslnmguardian.Columns(AppConstants.CDSL_GRDVW_NMGUARDIAN_CITY).ColumnEdit = repolenomguarCity
                End If

            ' Status lookup: four AppQueries parts are joined, the first assigned and the rest
            ' appended, before the same service-path tokenising and encryption as the country
            ' case.
            Case AppConstants.AppSetConstants.FORMCONST_STATUS_SELECT
                SelectQuery = AppQueries.CDSL_QRY_Select_Status
                SelectQuery += AppQueries.CDSL_QRY_Select_Status_Part2
                SelectQuery += AppQueries.CDSL_QRY_Select_Status_Part3
                SelectQuery += AppQueries.CDSL_QRY_Select_Status_Part4
                If GlobalVariables.ConnectionType = AppConstants.CONNTYPE_SERVICE Then
                    GlobalVariables.QueryToken = CStr(Rnd())
                    SelectQuery = SelectQuery & AppConstants.QUERY_TOKEN_SEPARATOR & GlobalVariables.QueryToken
                    Logger.WriteLog(LogCategory.Debug, AppConstants.LOG_QUERY_PREFIX & SelectQuery)
                    SelectQuery = CommonCryptoEngine.EncryptSql(SelectQuery, "YOUR_SQL_ENCRYPTION_KEY")
                    Logger.WriteLog(LogCategory.Debug, AppConstants.LOG_ENCQUERY_PREFIX & SelectQuery)
                End If

                ' Same database call and arguments as the country case, so the same ServerNames
                ' requirement applies.
                RetTable = OraDbAccess.SelectTableWith2Params(SelectQuery, GlobalVariables.ConnectionKey, GlobalVariables.ConnectionKey, GlobalVariables.ServerNames(0), res, GlobalVariables.ConnectionType)
                If Not RetTable Is Nothing Then
                    If RetTable.Rows.Count > 0 Then

                        If NomineeguardianFlag = AppConstants.AppSetConstants.FORMCONST_NOMINEE Then
                            With repolenomstatus
                                .DataSource = Nothing
                                .DataSource = RetTable.DefaultView
                                ' The cell shows CDSL_STATUS_CODE but stores CDSL_STATUS_DESC as
                                ' its value, so reading the cell value yields the description, and
                                ' any code comparing stored status values must compare against
                                ' descriptions rather than codes.
                                .DisplayMember = "CDSL_STATUS_CODE"
                                .ValueMember = "CDSL_STATUS_DESC"
                                .AutoHeight = False
                                .AutoComplete = True
                                .ImmediatePopup = True
                                .CloseUpKey = New KeyShortcut(Keys.Space)
                                .TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.HideTextEditor
                                .NullText = ""
                                loUsrCDSLDetails.grvwcdslnominee.Columns(AppConstants.CDSL_GRID_ColName_NomineeStatus).ColumnEdit = repolenomstatus
                            End With
                        ElseIf NomineeguardianFlag = AppConstants.AppSetConstants.FORMCONST_NOMINEEGAURDIAN Then
                            ' Guardian status editor gets the same member mapping, so both grids
                            ' store the description for status.
                            With repolenomguarstatus
                                .DataSource = Nothing
                                .DataSource = RetTable.DefaultView
                                .DisplayMember = "CDSL_STATUS_CODE"
                                .ValueMember = "CDSL_STATUS_DESC"
                                .AutoHeight = False
                                .AutoComplete = True
                                .ImmediatePopup = True
                                .CloseUpKey = New KeyShortcut(Keys.Space)
                                .TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.HideTextEditor
                                .NullText = ""
                                loUsrCDSLDetails.grvwcdslnmguardian.Columns(AppConstants.CDSL_GRDVW_NMGUARDIAN_STATUS).ColumnEdit = repolenomguarstatus
                            End With
                        End If
                    End If
                    ' Disposed once binding, if any, is done.
                    RetTable.Dispose()
                End If

            ' Minor flag: this case ignores NomineeguardianFlag and always configures the nominee
            ' grid, and it sets no Name on the item.
            Case AppConstants.AppSetConstants.FORMCONST_MINOR
                repolenomminor.AutoHeight = False
                repolenomminor.NullStyle = DevExpress.XtraEditors.Controls.StyleIndeterminate.Grayed
                ' Ticked stores "Y", unchecked or grayed "N", the same mapping as the UID
                ' verification boxes.
                repolenomminor.ValueChecked = "Y"
                repolenomminor.ValueGrayed = "N"
                repolenomminor.ValueUnchecked = "N"
                loUsrCDSLDetails.grvwcdslnominee.Columns(AppConstants.CDSL_GRID_ColName_NomineeMinor).ColumnEdit = repolenomminor

            ' Relationship lookup: a single AppQueries part, then the usual service-path token and
            ' encryption.
            Case AppConstants.AppSetConstants.FORMCONST_RELATIONSHIP_SELECT
                SelectQuery += AppQueries.CDSL_QRY_Select_RELMASTER
                If GlobalVariables.ConnectionType = AppConstants.CONNTYPE_SERVICE Then
                    GlobalVariables.QueryToken = CStr(Rnd())
                    SelectQuery = SelectQuery & AppConstants.QUERY_TOKEN_SEPARATOR & GlobalVariables.QueryToken
                    Logger.WriteLog(LogCategory.Debug, AppConstants.LOG_QUERY_PREFIX & SelectQuery)
                    SelectQuery = CommonCryptoEngine.EncryptSql(SelectQuery, "YOUR_SQL_ENCRYPTION_KEY")
                    Logger.WriteLog(LogCategory.Debug, AppConstants.LOG_ENCQUERY_PREFIX & SelectQuery)
                End If

                ' Same call shape as the other lookups; a Nothing result leaves the column's
                ' editor as it was.
                RetTable = OraDbAccess.SelectTableWith2Params(SelectQuery, GlobalVariables.ConnectionKey, GlobalVariables.ConnectionKey, GlobalVariables.ServerNames(0), res, GlobalVariables.ConnectionType)
                If Not RetTable Is Nothing Then
                    If RetTable.Rows.Count > 0 Then

                        If NomineeguardianFlag = AppConstants.AppSetConstants.FORMCONST_NOMINEE Then
                            With repolenomrelationship
                                .DataSource = Nothing
                                .DataSource = RetTable.DefaultView
                                ' The cell shows RELDESC while storing RELCODE, so a user picks by
                                ' description and the grid keeps the matching code.
                                .DisplayMember = "RELDESC"
                                .ValueMember = "RELCODE"
                                .AutoHeight = False
                                .AutoComplete = True
                                .ImmediatePopup = True
                                .CloseUpKey = New KeyShortcut(Keys.Space)
                                .TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.HideTextEditor
                                .NullText = ""
                                loUsrCDSLDetails.grvwcdslnominee.Columns(AppConstants.CDSL_GRID_ColName_NomineeRelationship).ColumnEdit = repolenomrelationship
                            End With
                        ElseIf NomineeguardianFlag = AppConstants.AppSetConstants.FORMCONST_NOMINEEGAURDIAN Then
                            ' The guardian relationship editor uses the same RELDESC/RELCODE
                            ' mapping on its own item.
                            With repolenomguarrelationship
                                .DataSource = Nothing
                                .DataSource = RetTable.DefaultView
                                .DisplayMember = "RELDESC"
                                .ValueMember = "RELCODE"
                                .AutoHeight = False
                                .AutoComplete = True
                                .ImmediatePopup = True
                                .CloseUpKey = New KeyShortcut(Keys.Space)
                                .TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.HideTextEditor
                                .NullText = ""
                                loUsrCDSLDetails.grvwcdslnmguardian.Columns(AppConstants.CDSL_GRDVW_NMGUARDIAN_RELATIONSHIP).ColumnEdit = repolenomguarrelationship
                            End With
                        End If
                    End If
                    ' Disposed after binding, whether or not rows came back.
                    RetTable.Dispose()
                End If

            ' Residual lookup: single query part, with the lower-case column names resdesc and
            ' rescode used for the members below.
            Case AppConstants.AppSetConstants.FORMCONST_RESIDUAL_SELECT
                SelectQuery += AppQueries.CDSL_QRY_Select_RESREMASTER
                If GlobalVariables.ConnectionType = AppConstants.CONNTYPE_SERVICE Then
                    GlobalVariables.QueryToken = CStr(Rnd())
                    SelectQuery = SelectQuery & AppConstants.QUERY_TOKEN_SEPARATOR & GlobalVariables.QueryToken
                    Logger.WriteLog(LogCategory.Debug, AppConstants.LOG_QUERY_PREFIX & SelectQuery)
                    SelectQuery = CommonCryptoEngine.EncryptSql(SelectQuery, "YOUR_SQL_ENCRYPTION_KEY")
                    Logger.WriteLog(LogCategory.Debug, AppConstants.LOG_ENCQUERY_PREFIX & SelectQuery)
                End If

                RetTable = OraDbAccess.SelectTableWith2Params(SelectQuery, GlobalVariables.ConnectionKey, GlobalVariables.ConnectionKey, GlobalVariables.ServerNames(0), res, GlobalVariables.ConnectionType)
                If Not RetTable Is Nothing Then
                    If RetTable.Rows.Count > 0 Then

                        If NomineeguardianFlag = AppConstants.AppSetConstants.FORMCONST_NOMINEE Then
                            With repolenomresidual
                                .DataSource = Nothing
                                .DataSource = RetTable.DefaultView
                                ' Shows resdesc and stores rescode, so the stored value is the
                                ' code of the chosen row.
                                .DisplayMember = "resdesc"
                                .ValueMember = "rescode"
                                .AutoHeight = False
                                .AutoComplete = True
                                .ImmediatePopup = True
                                .CloseUpKey = New KeyShortcut(Keys.Space)
                                .TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.HideTextEditor
                                .NullText = ""
                                loUsrCDSLDetails.grvwcdslnominee.Columns(AppConstants.CDSL_GRID_ColName_NomineeResidual).ColumnEdit = repolenomresidual
                            End With
                        ElseIf NomineeguardianFlag = AppConstants.AppSetConstants.FORMCONST_NOMINEEGAURDIAN Then
                            ' Guardian residual editor mirrors the nominee one on the guardian
                            ' grid.
                            With repolenomguarresidual
                                .DataSource = Nothing
                                .DataSource = RetTable.DefaultView
                                .DisplayMember = "resdesc"
                                .ValueMember = "rescode"
                                .AutoHeight = False
                                .AutoComplete = True
                                .ImmediatePopup = True
                                .CloseUpKey = New KeyShortcut(Keys.Space)
                                .TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.HideTextEditor
                                .NullText = ""
                                loUsrCDSLDetails.grvwcdslnmguardian.Columns(AppConstants.CDSL_GRDVW_NMGUARDIAN_RESIDUAL).ColumnEdit = repolenomguarresidual
                            End With
                        End If
                    End If
                    ' Disposed after binding.
                    RetTable.Dispose()
                End If

            ' Guardian-only country case: the flag is not checked, so it always configures the
            ' guardian grid; unlike FORMCONST_COUNTRY_SELECT it does not set CharacterCasing or
            ' AccessibleName, so those keep whatever values the editor already had.
            Case AppConstants.AppSetConstants.FORMCONST_GAURDIANCOUNTRY_SELECT
                SelectQuery += AppQueries.CDSL_QRY_Select_CntryDesc
                SelectQuery += AppQueries.CDSL_QRY_Select_CntryDesc_Part2
                If GlobalVariables.ConnectionType = AppConstants.CONNTYPE_SERVICE Then
                    GlobalVariables.QueryToken = CStr(Rnd())
                    SelectQuery = SelectQuery & AppConstants.QUERY_TOKEN_SEPARATOR & GlobalVariables.QueryToken
                    Logger.WriteLog(LogCategory.Debug, AppConstants.LOG_QUERY_PREFIX & SelectQuery)
                    SelectQuery = CommonCryptoEngine.EncryptSql(SelectQuery, "YOUR_SQL_ENCRYPTION_KEY")
                    Logger.WriteLog(LogCategory.Debug, AppConstants.LOG_ENCQUERY_PREFIX & SelectQuery)
                End If

                ' Same database call as the other lookups; zero rows or Nothing leaves the
                ' guardian country column as it was.
                RetTable = OraDbAccess.SelectTableWith2Params(SelectQuery, GlobalVariables.ConnectionKey, GlobalVariables.ConnectionKey, GlobalVariables.ServerNames(0), res, GlobalVariables.ConnectionType)
                If Not RetTable Is Nothing Then
                    If RetTable.Rows.Count > 0 Then
                        With repolenomguarcountry
                            .DataSource = Nothing
                            .DataSource = RetTable.DefaultView
                            .DisplayMember = "CNTRYDESC"
                            .ValueMember = "CNTRYDESC"
                            .AutoHeight = False
                            .AutoComplete = True
                            .ImmediatePopup = True
                            .CloseUpKey = New KeyShortcut(Keys.Space)
                            .TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.HideTextEditor
                            .NullText = ""
                            ' Attaching the editor to the guardian COUNTRY column is done inside
                            ' the With block, so it only happens when rows were returned.
                            loUsrCDSLDetails.grvwcdslnmguardian.Columns(AppConstants.CDSL_GRDVW_NMGUARDIAN_COUNTRY).ColumnEdit = repolenomguarcountry
                        End With
                    End If
                    RetTable.Dispose()
                End If

            ' Guardian-only status case: ignores the flag, joins the same four status query parts
            ' and always targets the guardian grid.
            Case AppConstants.AppSetConstants.FORMCONST_GAURDIANSTATUS_SELECT
                SelectQuery = AppQueries.CDSL_QRY_Select_Status
                SelectQuery += AppQueries.CDSL_QRY_Select_Status_Part2
                SelectQuery += AppQueries.CDSL_QRY_Select_Status_Part3
                SelectQuery += AppQueries.CDSL_QRY_Select_Status_Part4
                If GlobalVariables.ConnectionType = AppConstants.CONNTYPE_SERVICE Then
                    GlobalVariables.QueryToken = CStr(Rnd())
                    SelectQuery = SelectQuery & AppConstants.QUERY_TOKEN_SEPARATOR & GlobalVariables.QueryToken
                    Logger.WriteLog(LogCategory.Debug, AppConstants.LOG_QUERY_PREFIX & SelectQuery)
                    SelectQuery = CommonCryptoEngine.EncryptSql(SelectQuery, "YOUR_SQL_ENCRYPTION_KEY")
                    Logger.WriteLog(LogCategory.Debug, AppConstants.LOG_ENCQUERY_PREFIX & SelectQuery)
                End If

                RetTable = OraDbAccess.SelectTableWith2Params(SelectQuery, GlobalVariables.ConnectionKey, GlobalVariables.ConnectionKey, GlobalVariables.ServerNames(0), res, GlobalVariables.ConnectionType)
                If Not RetTable Is Nothing Then
                    If RetTable.Rows.Count > 0 Then
                        With repolenomguarstatus
                            .DataSource = Nothing
                            .DataSource = RetTable.DefaultView
                            ' Same mapping as the nominee status editor: the code is shown and the
                            ' description is stored.
                            .DisplayMember = "CDSL_STATUS_CODE"
                            .ValueMember = "CDSL_STATUS_DESC"
                            .AutoHeight = False
                            .AutoComplete = True
                            .ImmediatePopup = True
                            .CloseUpKey = New KeyShortcut(Keys.Space)
                            .TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.HideTextEditor
                            .NullText = ""
                            loUsrCDSLDetails.grvwcdslnmguardian.Columns(AppConstants.CDSL_GRDVW_NMGUARDIAN_STATUS).ColumnEdit = repolenomguarstatus
                        End With
                    End If
                    RetTable.Dispose()
                End If

            ' Guardian-only relationship case: ignores the flag and binds the relationship master
            ' rows to the guardian editor.
            Case AppConstants.AppSetConstants.FORMCONST_GAUIDAN_RELATIONSHIP_SELECT
                SelectQuery += AppQueries.CDSL_QRY_Select_RELMASTER
                If GlobalVariables.ConnectionType = AppConstants.CONNTYPE_SERVICE Then
                    GlobalVariables.QueryToken = CStr(Rnd())
                    SelectQuery = SelectQuery & AppConstants.QUERY_TOKEN_SEPARATOR & GlobalVariables.QueryToken
                    Logger.WriteLog(LogCategory.Debug, AppConstants.LOG_QUERY_PREFIX & SelectQuery)
                    SelectQuery = CommonCryptoEngine.EncryptSql(SelectQuery, "YOUR_SQL_ENCRYPTION_KEY")
                    Logger.WriteLog(LogCategory.Debug, AppConstants.LOG_ENCQUERY_PREFIX & SelectQuery)
                End If

                RetTable = OraDbAccess.SelectTableWith2Params(SelectQuery, GlobalVariables.ConnectionKey, GlobalVariables.ConnectionKey, GlobalVariables.ServerNames(0), res, GlobalVariables.ConnectionType)
                If Not RetTable Is Nothing Then
                    If RetTable.Rows.Count > 0 Then
                        With repolenomguarrelationship
                            .DataSource = Nothing
                            .DataSource = RetTable.DefaultView
                            ' Shows RELDESC and stores RELCODE, matching the flag-driven
                            ' relationship case.
                            .DisplayMember = "RELDESC"
                            .ValueMember = "RELCODE"
                            .AutoHeight = False
                            .AutoComplete = True
                            .ImmediatePopup = True
                            .CloseUpKey = New KeyShortcut(Keys.Space)
                            .TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.HideTextEditor
                            .NullText = ""
                            loUsrCDSLDetails.grvwcdslnmguardian.Columns(AppConstants.CDSL_GRDVW_NMGUARDIAN_RELATIONSHIP).ColumnEdit = repolenomguarrelationship
                        End With
                    End If
                    RetTable.Dispose()
                End If

            ' Guardian-only residual case: ignores the flag and binds the residual master rows to
            ' the guardian editor.
            Case AppConstants.AppSetConstants.FORMCONST_GAUIDAN_RESIDUAL_SELECT
                SelectQuery += AppQueries.CDSL_QRY_Select_RESREMASTER
                If GlobalVariables.ConnectionType = AppConstants.CONNTYPE_SERVICE Then
                    GlobalVariables.QueryToken = CStr(Rnd())
                    SelectQuery = SelectQuery & AppConstants.QUERY_TOKEN_SEPARATOR & GlobalVariables.QueryToken
                    Logger.WriteLog(LogCategory.Debug, AppConstants.LOG_QUERY_PREFIX & SelectQuery)
                    SelectQuery = CommonCryptoEngine.EncryptSql(SelectQuery, "YOUR_SQL_ENCRYPTION_KEY")
                    Logger.WriteLog(LogCategory.Debug, AppConstants.LOG_ENCQUERY_PREFIX & SelectQuery)
                End If

                RetTable = OraDbAccess.SelectTableWith2Params(SelectQuery, GlobalVariables.ConnectionKey, GlobalVariables.ConnectionKey, GlobalVariables.ServerNames(0), res, GlobalVariables.ConnectionType)
                If Not RetTable Is Nothing Then
                    If RetTable.Rows.Count > 0 Then
                        With repolenomguarresidual
                            .DataSource = Nothing
                            .DataSource = RetTable.DefaultView
                            ' Shows resdesc and stores rescode, matching the flag-driven residual
                            ' case.
                            .DisplayMember = "resdesc"
                            .ValueMember = "rescode"
                            .AutoHeight = False
                            .AutoComplete = True
                            .ImmediatePopup = True
                            .CloseUpKey = New KeyShortcut(Keys.Space)
                            .TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.HideTextEditor
                            .NullText = ""
                            loUsrCDSLDetails.grvwcdslnmguardian.Columns(AppConstants.CDSL_GRDVW_NMGUARDIAN_RESIDUAL).ColumnEdit = repolenomguarresidual
                        End With
                    End If
                    ' The last lookup disposes its table the same way as the others, and only when
                    ' the query returned a table.
                    RetTable.Dispose()
                End If

        End Select

    End Sub

#End Region

End Class
