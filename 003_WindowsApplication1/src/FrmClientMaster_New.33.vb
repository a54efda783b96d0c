' Sets up, on request, the in-grid editors for the NSDL nominee and guardian grids held by
' loUsrNSDLDetails. A caller passes a column kind (TypeProcess) and a holder kind (WhoCall).
' EditSetting then configures the matching repository item and attaches it as that column's
' ColumnEdit. Text columns get a casing rule, a length cap, a Tag and a Name; flag columns become
' two-valued check edits; the date column gets one fixed format; the relation column becomes a
' lookup filled by a database query that may be salted, logged and encrypted first. Option Compare
' Text makes every string comparison below case-insensitive, including the Select Case and the
' WhoCall tests.
Option Compare Text

Imports System.IO
Imports System.IO.Path
Imports System.IO.Directory
Imports System.Threading.Thread
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraGrid.Views
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid
Imports DevExpress.Data
Imports DevExpress.XtraReports.UI
Imports DevExpress.Utils
Imports System.Security.Cryptography
Imports System.Text


Partial Public Class FrmClientMaster_New
    Inherits DevExpress.XtraEditors.XtraForm
    Implements IMenuDetails
    ''' <summary>
    ''' Configures one grid column per call. TypeProcess picks the column and WhoCall picks the
    ''' grid: HLDR_NOMINE targets grvwnsdlclnomineedt and HLDR_GUARDIAN targets grvwnsdlnmguardian.
    ''' If TypeProcess matches no case, or WhoCall matches neither holder kind, nothing changes.
    ''' Many cases (DOB, minor, exemption, UID, VID, share, licence, passport) act only for the
    ''' nominee, so a guardian call for them is a no-op. Repeat calls reapply the same settings. The
    ''' relation case also queries the database again on each call.
    ''' </summary>
    Private Sub EditSetting(ByVal TypeProcess As String, ByVal WhoCall As String)
        Dim ErrMsg As String = String.Empty
        Dim Str As String = String.Empty
        ' SetVisible is used only by the relation case, where the result of FetchData replaces
        ' this empty table.
        Dim SetVisible As DataTable = New DataTable
        Str = ""

        ' Because of Option Compare Text, a TypeProcess that differs from a constant only in
        ' letter case still selects that case.
        Select Case TypeProcess
            '$
            '$ set editclients for nsdl
            '$
            Case CDC_NSDL
                ' Correspondence-flag check edit for the nominee grid. The pattern below repeats
                ' for every check column in this method.
                If WhoCall = HLDR_NOMINE Then
                    repolensdlNOMCORRFLAG.AutoHeight = False
                    ' A null cell is drawn as unchecked instead of indeterminate, so a new row
                    ' with no value shows an empty box.
                    repolensdlNOMCORRFLAG.NullStyle = DevExpress.XtraEditors.Controls.StyleIndeterminate.Unchecked
                    repolensdlNOMCORRFLAG.ValueChecked = Y
                    ' Grayed and unchecked both map to N, so the cell only ever stores Y or N and
                    ' no third state reaches the data.
                    repolensdlNOMCORRFLAG.ValueGrayed = N
                    repolensdlNOMCORRFLAG.ValueUnchecked = N
                    repolensdlNOMCORRFLAG.Name = NSDL_NOMINEE_COR
                    ' CType to GridView throws InvalidCastException if the control's view is some
                    ' other kind of view, so the grid view must stay a GridView.
                    CType(loUsrNSDLDetails.grvwnsdlclnomineedt, GridView).Columns(COLUMN_EDIT).ColumnEdit = repolensdlNOMCORRFLAG
                ElseIf WhoCall = HLDR_GUARDIAN Then
                    ' Guardian counterpart of the nominee correspondence flag. It has its own
                    ' repository item, so changing one grid's editor never alters the other.
                    repolensdlNMGUARCORRFLAG.AutoHeight = False
                    repolensdlNMGUARCORRFLAG.NullStyle = DevExpress.XtraEditors.Controls.StyleIndeterminate.Unchecked
                    repolensdlNMGUARCORRFLAG.ValueChecked = Y
                    repolensdlNMGUARCORRFLAG.ValueGrayed = N
                    repolensdlNMGUARCORRFLAG.ValueUnchecked = N
                    repolensdlNMGUARCORRFLAG.Name = NSDL_GUARDIAN_COR
                    CType(loUsrNSDLDetails.grvwnsdlnmguardian, GridView).Columns(COLUMN_EDIT).ColumnEdit = repolensdlNMGUARCORRFLAG
                End If

            ' Permanent-address flag, built like the correspondence flag but bound to the
            ' COLUMN_EDIT_PER column. The two flags are separate repository items, so they are
            ' edited independently in the same row.
            Case CDC_NSDL_PER
                If WhoCall = HLDR_NOMINE Then
                    repolensdlNOMPERMFLAG.AutoHeight = False
                    repolensdlNOMPERMFLAG.NullStyle = DevExpress.XtraEditors.Controls.StyleIndeterminate.Unchecked
                    repolensdlNOMPERMFLAG.ValueChecked = Y
                    repolensdlNOMPERMFLAG.ValueGrayed = N
                    repolensdlNOMPERMFLAG.ValueUnchecked = N
                    repolensdlNOMPERMFLAG.Name = NSDL_NOMINEE_PER
                    CType(loUsrNSDLDetails.grvwnsdlclnomineedt, GridView).Columns(COLUMN_EDIT_PER).ColumnEdit = repolensdlNOMPERMFLAG
                ElseIf WhoCall = HLDR_GUARDIAN Then
                    repolensdlNMGUARPERMFLAG.AutoHeight = False
                    repolensdlNMGUARPERMFLAG.NullStyle = DevExpress.XtraEditors.Controls.StyleIndeterminate.Unchecked
                    repolensdlNMGUARPERMFLAG.ValueChecked = Y
                    repolensdlNMGUARPERMFLAG.ValueGrayed = N
                    repolensdlNMGUARPERMFLAG.ValueUnchecked = N
                    repolensdlNMGUARPERMFLAG.Name = NSDL_GUARDIAN_PER
                    CType(loUsrNSDLDetails.grvwnsdlnmguardian, GridView).Columns(COLUMN_EDIT_PER).ColumnEdit = repolensdlNMGUARPERMFLAG
                End If

            ' Name editors: typed letters are forced to upper case and input is capped at 45
            ' characters. Longer text is blocked at entry, not cut afterwards.
            Case CLNT_NOMI_NAME_ED
                If WhoCall = HLDR_NOMINE Then
                    repolensdlnomname.CharacterCasing = CharacterCasing.Upper
                    repolensdlnomname.MaxLength = 45
                    ' Names use APPENDFLG, while the address, city, PIN and PAN editors below use
                    ' other Tag constants, so code that reads Tag can tell these groups apart.
                    repolensdlnomname.Tag = APPENDFLG
                    repolensdlnomname.Name = CLNT_NOMI_NAME_NSDL_ED
                    CType(loUsrNSDLDetails.grvwnsdlclnomineedt, GridView).Columns(COLUMN_EDIT_NAME).ColumnEdit = repolensdlnomname
                ElseIf WhoCall = HLDR_GUARDIAN Then
                    repolensdlguarname.CharacterCasing = CharacterCasing.Upper
                    repolensdlguarname.MaxLength = 45
                    repolensdlguarname.Tag = APPENDFLG
                    repolensdlguarname.Name = CLNT_GUAR_NAME_NSDL_ED
                    CType(loUsrNSDLDetails.grvwnsdlnmguardian, GridView).Columns(COLUMN_EDIT_NAME).ColumnEdit = repolensdlguarname
                End If

            Case CLNT_NOMI_ADR1_ED
                If WhoCall = HLDR_NOMINE Then
                    repolensdlnomadd1.CharacterCasing = CharacterCasing.Upper
                    repolensdlnomadd1.MaxLength = 36
                    repolensdlnomadd1.Tag = SETAPPENDFLG
                    repolensdlnomadd1.Name = CLNT_NOMI_ADR1_NSDL_ED
                    CType(loUsrNSDLDetails.grvwnsdlclnomineedt, GridView).Columns(COLUMN_EDIT_ADR1).ColumnEdit = repolensdlnomadd1
                ElseIf WhoCall = HLDR_GUARDIAN Then
                    repolensdlguaradd1.CharacterCasing = CharacterCasing.Upper
                    repolensdlguaradd1.MaxLength = 36
                    repolensdlguaradd1.Tag = SETAPPENDFLG
                    repolensdlguaradd1.Name = CLNT_GUAR_ADR1_NSDL_ED
                    CType(loUsrNSDLDetails.grvwnsdlnmguardian, GridView).Columns(COLUMN_EDIT_ADR1).ColumnEdit = repolensdlguaradd1
                End If

            Case CLNT_NOMI_ADR2_ED
                If WhoCall = HLDR_NOMINE Then
                    repolensdlnomadd2.CharacterCasing = CharacterCasing.Upper
                    repolensdlnomadd2.MaxLength = 36
                    repolensdlnomadd2.Tag = SETAPPENDFLG
                    repolensdlnomadd2.Name = CLNT_NOMI_ADR2_NSDL_ED
                    CType(loUsrNSDLDetails.grvwnsdlclnomineedt, GridView).Columns(COLUMN_EDIT_ADR2).ColumnEdit = repolensdlnomadd2
                ElseIf WhoCall = HLDR_GUARDIAN Then
                    repolensdlguaradd2.CharacterCasing = CharacterCasing.Upper
                    repolensdlguaradd2.MaxLength = 36
                    repolensdlguaradd2.Tag = SETAPPENDFLG
                    repolensdlguaradd2.Name = CLNT_GUAR_ADR2_NSDL_ED
                    CType(loUsrNSDLDetails.grvwnsdlnmguardian, GridView).Columns(COLUMN_EDIT_ADR2).ColumnEdit = repolensdlguaradd2
                End If

            Case CLNT_NOMI_ADR3_ED
                If WhoCall = HLDR_NOMINE Then
                    repolenomadd3.CharacterCasing = CharacterCasing.Upper
                    repolenomadd3.MaxLength = 36
                    repolenomadd3.Tag = SETAPPENDFLG
                    repolenomadd3.Name = CLNT_NOMI_ADR3_NSDL_ED
                    CType(loUsrNSDLDetails.grvwnsdlclnomineedt, GridView).Columns(COLUMN_EDIT_ADR3).ColumnEdit = repolenomadd3
                ElseIf WhoCall = HLDR_GUARDIAN Then
                    repolenomguaradd3.CharacterCasing = CharacterCasing.Upper
                    repolenomguaradd3.MaxLength = 36
                    repolenomguaradd3.Tag = SETAPPENDFLG
                    repolenomguaradd3.Name = CLNT_GUAR_ADR3_NSDL_ED
                    CType(loUsrNSDLDetails.grvwnsdlnmguardian, GridView).Columns(COLUMN_EDIT_ADR3).ColumnEdit = repolenomguaradd3
                End If

            Case CLNT_NOMI_CITY_ED
                If WhoCall = HLDR_NOMINE Then
                    repolensdlnomCity.CharacterCasing = CharacterCasing.Upper
                    repolensdlnomCity.MaxLength = 36
                    repolensdlnomCity.Tag = SETAPPENDFLG
                    repolensdlnomCity.Name = CLNT_NOMI_CITY_NSDL_ED
                    CType(loUsrNSDLDetails.grvwnsdlclnomineedt, GridView).Columns(COLUMN_EDIT_CITY).ColumnEdit = repolensdlnomCity
                ElseIf WhoCall = HLDR_GUARDIAN Then
                    repolensdlguarCity.CharacterCasing = CharacterCasing.Upper
                    repolensdlguarCity.MaxLength = 36
                    repolensdlguarCity.Tag = SETAPPENDFLG
                    repolensdlguarCity.Name = CLNT_GUAR_CITY_NSDL_ED
                    CType(loUsrNSDLDetails.grvwnsdlnmguardian, GridView).Columns(COLUMN_EDIT_CITY).ColumnEdit = repolensdlguarCity
                End If

            ' PIN editors allow at most 7 characters. They share the SETAPPENDFLGWITH0 tag with
            ' the PAN editors below.
            Case CLNT_NOMI_PIN_ED

                If WhoCall = HLDR_NOMINE Then
                    repolensdlnomPin.CharacterCasing = CharacterCasing.Upper
                    repolensdlnomPin.MaxLength = 7
                    repolensdlnomPin.Tag = SETAPPENDFLGWITH0
                    repolensdlnomPin.Name = CLNT_NOMI_PIN_NSDL_ED
                    CType(loUsrNSDLDetails.grvwnsdlclnomineedt, GridView).Columns(COLUMN_EDIT_PIN).ColumnEdit = repolensdlnomPin
                ElseIf WhoCall = HLDR_GUARDIAN Then
                    repolensdlguarPin.CharacterCasing = CharacterCasing.Upper
                    repolensdlguarPin.MaxLength = 7
                    repolensdlguarPin.Tag = SETAPPENDFLGWITH0
                    repolensdlguarPin.Name = CLNT_GUAR_PIN_NSDL_ED
                    CType(loUsrNSDLDetails.grvwnsdlnmguardian, GridView).Columns(COLUMN_EDIT_PIN).ColumnEdit = repolensdlguarPin
                End If

            Case CLNT_NOMI_PAN_ED

                ' PAN editors are capped at 10 characters and upper-cased, so any letters typed
                ' are stored in capitals.
                If WhoCall = HLDR_NOMINE Then
                    repolensdlnomPan.CharacterCasing = CharacterCasing.Upper
                    repolensdlnomPan.MaxLength = 10
                    repolensdlnomPan.Tag = SETAPPENDFLGWITH0
                    repolensdlnomPan.Name = CLNT_NOMI_PAN_NSDL_ED
                    CType(loUsrNSDLDetails.grvwnsdlclnomineedt, GridView).Columns(COLUMN_EDIT_PAN).ColumnEdit = repolensdlnomPan
                ElseIf WhoCall = HLDR_GUARDIAN Then
                    repolensdlguarPan.CharacterCasing = CharacterCasing.Upper
                    repolensdlguarPan.MaxLength = 10
                    repolensdlguarPan.Tag = SETAPPENDFLGWITH0
                    repolensdlguarPan.Name = CLNT_GUAR_PAN_NSDL_ED
                    CType(loUsrNSDLDetails.grvwnsdlnmguardian, GridView).Columns(COLUMN_EDIT_PAN).ColumnEdit = repolensdlguarPan
                End If


            ' Email is the only text column forced to lower case. It allows up to 50 characters.
            Case CLNT_NOMI_EMAIL_ED
                If WhoCall = HLDR_NOMINE Then
                    repolensdlnomEmail.CharacterCasing = CharacterCasing.Lower
                    repolensdlnomEmail.MaxLength = 50
                    repolensdlnomEmail.Tag = SETAPPENDFLG_EMAIL
                    repolensdlnomEmail.Name = CLNT_NOMI_EMAIL_NSDL_ED
                    CType(loUsrNSDLDetails.grvwnsdlclnomineedt, GridView).Columns(COLUMN_EDIT_EMAIL).ColumnEdit = repolensdlnomEmail
                ElseIf WhoCall = HLDR_GUARDIAN Then
                    repolensdlguarEmail.CharacterCasing = CharacterCasing.Lower
                    repolensdlguarEmail.MaxLength = 50
                    repolensdlguarEmail.Tag = SETAPPENDFLG_EMAIL
                    repolensdlguarEmail.Name = CLNT_GUAR_EMAIL_NSDL_ED
                    CType(loUsrNSDLDetails.grvwnsdlnmguardian, GridView).Columns(COLUMN_EDIT_EMAIL).ColumnEdit = repolensdlguarEmail
                End If


            ' Date-of-birth editor, nominee only. The display format, the edit format and the edit
            ' mask all use DD_MM_YYYY, so a date reads the same while viewed, while edited and
            ' while typed.
            Case CLNT_NOMI_DOB_ED
                If WhoCall = HLDR_NOMINE Then
                    ' The cast to RepositoryItemTextEdit reaches the CharacterCasing setting
                    ' through the text-edit type that repolensdlnomdob must derive from.
                    CType(repolensdlnomdob, RepositoryItemTextEdit).CharacterCasing = CharacterCasing.Upper
                    repolensdlnomdob.DisplayFormat.FormatType = FormatType.DateTime
                    repolensdlnomdob.DisplayFormat.FormatString = DD_MM_YYYY
                    repolensdlnomdob.EditFormat.FormatType = FormatType.DateTime
                    repolensdlnomdob.EditFormat.FormatString = DD_MM_YYYY
                    repolensdlnomdob.EditMask = DD_MM_YYYY
                    repolensdlnomdob.Name = CLNT_NOMI_DOB_NSDL_ED
                    CType(loUsrNSDLDetails.grvwnsdlclnomineedt, GridView).Columns(COLUMN_EDIT_DOB).ColumnEdit = repolensdlnomdob
                End If


            ' Minor flag, nominee only. It uses the same Y/N check-edit mapping as the address
            ' flags.
            Case CLNT_NOMI_MINOR_ED
                If WhoCall = HLDR_NOMINE Then
                    repolensdlnomminor.AutoHeight = False
                    repolensdlnomminor.NullStyle = DevExpress.XtraEditors.Controls.StyleIndeterminate.Unchecked
                    repolensdlnomminor.ValueChecked = Y
                    repolensdlnomminor.ValueGrayed = N
                    repolensdlnomminor.ValueUnchecked = N
                    repolensdlnomminor.Name = CLNT_NOMI_MINOR_NSDL_ED
                    CType(loUsrNSDLDetails.grvwnsdlclnomineedt, GridView).Columns(COLUMN_EDIT_MINOR).ColumnEdit = repolensdlnomminor
                End If

            ' Exemption flag, nominee only. Checked stores IN_CAP_IND, and both grayed and
            ' unchecked store IS_CAP_IND1, so the cell holds exactly one of two values.
            Case CLNT_NOMI_EXEMP_ED
                If WhoCall = HLDR_NOMINE Then
                    repolensdlincapind.AutoHeight = False
                    repolensdlincapind.NullStyle = DevExpress.XtraEditors.Controls.StyleIndeterminate.Unchecked
                    repolensdlincapind.ValueChecked = IN_CAP_IND
                    repolensdlincapind.ValueGrayed = IS_CAP_IND1
                    repolensdlincapind.ValueUnchecked = IS_CAP_IND1
                    repolensdlincapind.Name = CLNT_NOMI_EXEMP_NSDL_ED
                    CType(loUsrNSDLDetails.grvwnsdlclnomineedt, GridView).Columns(COLUMN_EDIT_EXEMPT).ColumnEdit = repolensdlincapind
                End If

            ' Phone editors allow 24 characters and mobile editors allow 17. Both use
            ' APPENDFLGPHONE, as do the share, licence and passport editors further down.
            Case CLNT_NOMI_PHONE_ED
                If WhoCall = HLDR_NOMINE Then
                    repolensdlnomPhone.CharacterCasing = CharacterCasing.Upper
                    repolensdlnomPhone.MaxLength = 24
                    repolensdlnomPhone.Tag = APPENDFLGPHONE
                    repolensdlnomPhone.Name = CLNT_NOMI_PHONE_NSDL_ED
                    CType(loUsrNSDLDetails.grvwnsdlclnomineedt, GridView).Columns(COLUMN_EDIT_PHONE).ColumnEdit = repolensdlnomPhone
                ElseIf WhoCall = HLDR_GUARDIAN Then
                    repolenomguarPhone.CharacterCasing = CharacterCasing.Upper
                    repolenomguarPhone.MaxLength = 24
                    repolenomguarPhone.Tag = APPENDFLGPHONE
                    repolenomguarPhone.Name = CLNT_GUAR_PHONE_NSDL_ED
                    CType(loUsrNSDLDetails.grvwnsdlnmguardian, GridView).Columns(COLUMN_EDIT_PHONE).ColumnEdit = repolenomguarPhone
                End If

            Case CLNT_NOMI_MOBILE_ED
                If WhoCall = HLDR_NOMINE Then
                    repolensdlnomMobile.CharacterCasing = CharacterCasing.Upper
                    repolensdlnomMobile.MaxLength = 17
                    repolensdlnomMobile.Tag = APPENDFLGPHONE
                    repolensdlnomMobile.Name = CLNT_NOMI_MOBILE_NSDL_ED
                    CType(loUsrNSDLDetails.grvwnsdlclnomineedt, GridView).Columns(COLUMN_EDIT_MOBILE).ColumnEdit = repolensdlnomMobile
                ElseIf WhoCall = HLDR_GUARDIAN Then
                    repolensdlguarMobile.CharacterCasing = CharacterCasing.Upper
                    repolensdlguarMobile.MaxLength = 17
                    repolensdlguarMobile.Tag = APPENDFLGPHONE
                    repolensdlguarMobile.Name = CLNT_GUAR_PHONE_NSDL_ED
                    CType(loUsrNSDLDetails.grvwnsdlnmguardian, GridView).Columns(COLUMN_EDIT_MOBILE).ColumnEdit = repolensdlguarMobile
                End If

            ' UID and VID editors, nominee only, each capped at 12 characters with the
            ' SETAPPENDFLGTXT tag.
            Case CLNT_NOMI_UID_ED
                If WhoCall = HLDR_NOMINE Then
                    repolensdlnomUID.CharacterCasing = CharacterCasing.Upper
                    repolensdlnomUID.MaxLength = 12
                    repolensdlnomUID.Tag = SETAPPENDFLGTXT
                    repolensdlnomUID.Name = CLNT_NOMI_UID_NSDL_ED
                    CType(loUsrNSDLDetails.grvwnsdlclnomineedt, GridView).Columns(COLUMN_EDIT_UID).ColumnEdit = repolensdlnomUID
                End If

            Case CLNT_NOMI_VID_ED
                If WhoCall = HLDR_NOMINE Then
                    repolensdlnomVID.CharacterCasing = CharacterCasing.Upper
                    repolensdlnomVID.MaxLength = 12
                    repolensdlnomVID.Tag = SETAPPENDFLGTXT
                    repolensdlnomVID.Name = CLNT_NOMI_VID_NSDL_ED
                    CType(loUsrNSDLDetails.grvwnsdlclnomineedt, GridView).Columns(COLUMN_EDIT_UID).ColumnEdit = repolensdlnomVID
                End If

            ' Share editor, nominee only. The 3-character cap allows at most three characters,
            ' such as 100. Upper-casing does not restrict the input to digits.
            Case CLNT_NOMI_PERSHARE_ED
                If WhoCall = HLDR_NOMINE Then
                    repolensdlNompershare.CharacterCasing = CharacterCasing.Upper
                    repolensdlNompershare.MaxLength = 3
                    repolensdlNompershare.Tag = APPENDFLGPHONE
                    repolensdlNompershare.Name = CLNT_NOMI_PERSHARE_NSDL_ED
                    CType(loUsrNSDLDetails.grvwnsdlclnomineedt, GridView).Columns(NOMINEE_PER_SHARE).ColumnEdit = repolensdlNompershare
                End If

            ' Driving-licence and passport/OCI number editors, nominee only, each limited to 20
            ' characters.
            Case CLNT_NOMI_DRVLIC_ED
                If WhoCall = HLDR_NOMINE Then
                    repolensdlNomDrivingLic.CharacterCasing = CharacterCasing.Upper
                    repolensdlNomDrivingLic.MaxLength = 20
                    repolensdlNomDrivingLic.Tag = APPENDFLGPHONE
                    repolensdlNomDrivingLic.Name = CLNT_NOMI_DRVLIC_NSDL_ED
                    CType(loUsrNSDLDetails.grvwnsdlclnomineedt, GridView).Columns(COLUMN_EDIT_DRIV_LIC).ColumnEdit = repolensdlNomDrivingLic
                End If

            Case CLNT_NOMI_PSSPRTOCI_ED
                If WhoCall = HLDR_NOMINE Then
                    repolensdlNomPassportOCI.CharacterCasing = CharacterCasing.Upper
                    repolensdlNomPassportOCI.MaxLength = 20
                    repolensdlNomPassportOCI.Tag = APPENDFLGPHONE
                    repolensdlNomPassportOCI.Name = CLNT_NOMI_PSSPRTOCI_NSDL_ED
                    CType(loUsrNSDLDetails.grvwnsdlclnomineedt, GridView).Columns(COLUMN_EDIT_PASSPORT_OCI_NO).ColumnEdit = repolensdlNomPassportOCI
                End If

            ' Relation lookup. Active rows are read from COMB_RELATION, and ORDER BY 1 sorts them
            ' by RELATION_CODE. This case never checks WhoCall, so any caller ends up configuring
            ' the nominee grid's relation column.
            Case CLNT_NOMI_RELATI_ED
                Str = ""
                Str = "SELECT RELATION_CODE,RELATION_NAME FROM COMB_RELATION WHERE DELETED_STATUS = 0 ORDER BY 1"

                ' CDbl throws InvalidCastException if EncryptFlag is not numeric text. Any value
                ' other than 1 sends the plain query unchanged.
                If CDbl(GlobalVars.EncryptFlag) = 1 Then
                    ' In VB the array bound is the upper index, so RandomBytes(3) holds four
                    ' bytes, exactly what ToUInt32 reads.
                    Dim RandomBytes(3) As Byte
                    Using Rng As RandomNumberGenerator = RandomNumberGenerator.Create()
                        Rng.GetBytes(RandomBytes)
                    End Using
                    ' Shifting right by 8 keeps the top 24 bits (0 to 16777215), and dividing by
                    ' 2^24 gives a fraction in [0, 1). For example, bytes 78 56 34 12 read as
                    ' 0x12345678, which shifts to 0x123456 = 1193046 and gives about 0.0711. The
                    ' largest input gives 16777215/16777216, which Single holds exactly, so the
                    ' result never reaches 1.
                    GlobalVars.RandomSeed = CStr(CSng((BitConverter.ToUInt32(RandomBytes, 0) >> 8) / 16777216.0))
                    ' The seed is appended after QUERY_RANDOM_SEPARATOR, so two encryptions of the
                    ' same query text differ. The seed also stays in GlobalVars.RandomSeed for
                    ' later reading.
                    Str = Str & QUERY_RANDOM_SEPARATOR & GlobalVars.RandomSeed
                    ' The log entry is written before encryption, so it holds the readable SQL
                    ' together with the appended seed.
                    CCMService.Common.Logger.WriteLog(CCMService.Common.LogCategory.Query, LOG_QUERY_PREFIX & Str)
                    ' The whole salted string is replaced by its encrypted form, and this is what
                    ' FetchData receives.
                    Str = CCMService.Common.CommonCryptoEngine.EncryptSql(Str, "<SQL_ENCRYPTION_KEY>")
                End If

                ' The same EncryptFlag that chose encryption above is passed along, and the query
                ' runs against the first entry of GlobalVars.DbNames. The login id fills both user
                ' arguments, and ErrMsg is handed over for FetchData to report into.
                SetVisible = CommonFuctions.FetchData(Str, GlobalVars.LoginId, GlobalVars.LoginId, GlobalVars.DbNames(0), ErrMsg, GlobalVars.EncryptFlag)

                ' If the fetch returns Nothing or an empty table, the lookup and the column are
                ' left as they were, and no error is raised here.
                If Not SetVisible Is Nothing Then
                    If SetVisible.Rows.Count > 0 Then
                        With repolensdlnomRelation
                            ' Clearing DataSource first forces the lookup to drop its previous
                            ' binding before the fresh view is attached on a repeat call.
                            .DataSource = Nothing
                            .DataSource = SetVisible.DefaultView
                            ' The grid shows RELATION_NAME but stores RELATION_CODE in the cell.
                            .DisplayMember = RELATION_NAME
                            .ValueMember = RELATION_CODE
                            .AutoHeight = False
                            ' The dropdown opens as soon as editing starts. Space closes it, and
                            ' the disabled text editor means a relation can only be picked from
                            ' the list, never typed.
                            .ImmediatePopup = True
                            .CloseUpKey = New KeyShortcut(Keys.Space)
                            .TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.DisableTextEditor
                            ' An empty NullText shows a blank cell, not a placeholder, for rows
                            ' with no relation yet.
                            .NullText = ""
                        End With
                        CType(loUsrNSDLDetails.grvwnsdlclnomineedt, GridView).Columns(COLUMN_EDIT_RELATION).ColumnEdit = repolensdlnomRelation
                    End If
                    ' The table is disposed once its DefaultView has been handed to the lookup.
                    ' This happens only on the path where FetchData returned a table.
                    SetVisible.Dispose()
                End If


        End Select

    End Sub


End Class
