' Configures, one grid column per call, the in-cell editors of the owner grid (grvwldnom) and the
' guardian grid (grvwldguar) on the nominee-details form. The mode string picks the field and the
' applicant type picks the grid. The matching form-level repository item then gets its casing,
' length limit, mask, check-box values or lookup list, and is attached to that grid's column.
' Lookup fields (country, state, relation, ID proof type) first fetch rows through the web service
' or modGlobal.GetDataTable. When encryption is on, that path writes a fresh value into the shared
' modGlobal.gRandomKey, and the state lookup reads ctxtldnomineecountry.Text, so it depends on the
' country being set first. Because of Option Compare Text, the string comparisons in this file,
' including the applicant-type checks, ignore letter case.
Option Compare Text

Imports CDAS
Imports System.Data.SqlClient
Imports System.Text
Imports DevExpress.XtraReports.UI
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraSplashScreen
Imports DevExpress.XtraPrinting
Imports System.ServiceModel
Imports CDAS.CDSLMarketClient
Imports DevExpress.XtraEditors

Partial Public Class frmNomineeDetails
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Each call configures one field. A mode that matches no Case, or an applicant type that is
    ''' neither owner nor guardian, leaves every column unchanged. Because every branch changes a
    ''' form-level repository item, calling the same mode again reapplies the settings to that same
    ''' object instead of creating a new editor.
    ''' </summary>
    Private Sub initialiseRepositoryItems(ByVal mode As String, ByVal applicantType As String)
        ' Receives any error text from the web-service lookups; nothing in this method reads it
        ' after the call.
        Dim strError As String = String.Empty
        ' Holds the query text: the country and ID-proof cases append to it with +=, while the
        ' state and relation cases overwrite it with a query built by clsQueries.
        Dim SqlStr As String = String.Empty
        ' Starts as an empty table. In the relation case with a non-owner applicant, this empty
        ' table is the one that gets disposed.
        Dim dtAddresstype As New DataTable

        ' Owner and guardian always use separate repository items, so the two grids never share an
        ' editor instance. Within the owner grid, one item can serve two columns (see Phone1 and
        ' MobileMaster).
        Select Case mode
            Case Modes.Add
                If applicantType = FormConstants.APPLICANT_TYPE_OWNER Then
                    ' Only the prefix editor's Name is set here; its other settings stay as they
                    ' are before it is attached to the name column.
                    repoleldnomprefix.Name = "eldnomprefix"
                    grvwldnom.Columns(enumNomineeMembers.name).ColumnEdit = repoleldnomprefix
                ElseIf applicantType = FormConstants.APPLICANT_TYPE_GUARDIAN Then
                    repoleldguarprefix.Name = "eldguarprefix"
                    grvwldguar.Columns(enumNomineeMembers.name).ColumnEdit = repoleldguarprefix
                End If

            ' Modes.Edit configures the first-name column (fname_eld) of the chosen grid.
            Case Modes.Edit
                If applicantType = FormConstants.APPLICANT_TYPE_OWNER Then
                    ' Upper-case casing converts letters as they are typed, so "abc" is kept as
                    ' "ABC"; MaxLength 100 caps the first name.
                    repolenomfname.CharacterCasing = CharacterCasing.Upper
                    repolenomfname.MaxLength = 100
                    ' Tag carries the name-check message constant; this method only stores it and
                    ' never reads it back.
                    repolenomfname.Tag = msg_NameCheck
                    repolenomfname.Name = "elfname"
                    grvwldnom.Columns(enumNomineeMembers.fname_eld).ColumnEdit = repolenomfname
                ElseIf applicantType = FormConstants.APPLICANT_TYPE_GUARDIAN Then
                    repolenomguarfname.CharacterCasing = CharacterCasing.Upper
                    repolenomguarfname.MaxLength = 100
                    repolenomguarfname.Tag = msg_NameCheck
                    repolenomguarfname.Name = "guarname"
                    grvwldguar.Columns(enumNomineeMembers.fname_eld).ColumnEdit = repolenomguarfname
                End If

            Case Modes.AddRelation
                If applicantType = FormConstants.APPLICANT_TYPE_OWNER Then
                    ' With these value settings the check box writes FormConstants.TICK_CHECKED
                    ' when ticked and FormConstants.TICK_UNCHECKED otherwise, and NullStyle
                    ' Unchecked shows a null cell as unticked. The column therefore holds tick
                    ' constants, not Boolean values.
                    repoleldsameascoradd.AutoHeight = False
                    repoleldsameascoradd.NullStyle = DevExpress.XtraEditors.Controls.StyleIndeterminate.Unchecked
                    repoleldsameascoradd.ValueChecked = FormConstants.TICK_CHECKED
                    repoleldsameascoradd.ValueGrayed = FormConstants.TICK_UNCHECKED
                    repoleldsameascoradd.ValueUnchecked = FormConstants.TICK_UNCHECKED
                    repoleldsameascoradd.Name = "eldsameascoradd"
                    grvwldnom.Columns(enumNomineeMembers.sameascoradd).ColumnEdit = repoleldsameascoradd
                ElseIf applicantType = FormConstants.APPLICANT_TYPE_GUARDIAN Then
                    ' Same tick-constant check box as the owner grid, attached to the guardian
                    ' grid's sameascoradd column.
                    repoleldguarsameascoradd.AutoHeight = False
                    repoleldguarsameascoradd.NullStyle = DevExpress.XtraEditors.Controls.StyleIndeterminate.Unchecked
                    repoleldguarsameascoradd.ValueChecked = FormConstants.TICK_CHECKED
                    repoleldguarsameascoradd.ValueGrayed = FormConstants.TICK_UNCHECKED
                    repoleldguarsameascoradd.ValueUnchecked = FormConstants.TICK_UNCHECKED
                    repoleldguarsameascoradd.Name = "eldguarsameascoradd"
                    grvwldguar.Columns(enumNomineeMembers.sameascoradd).ColumnEdit = repoleldguarsameascoradd
                End If

            Case Modes.AddPerson
                If applicantType = FormConstants.APPLICANT_TYPE_OWNER Then
                    ' Same tick-constant check box, here for the sameasperadd column.
                    repoleldsameasperadd.AutoHeight = False
                    repoleldsameasperadd.NullStyle = DevExpress.XtraEditors.Controls.StyleIndeterminate.Unchecked
                    repoleldsameasperadd.ValueChecked = FormConstants.TICK_CHECKED
                    repoleldsameasperadd.ValueGrayed = FormConstants.TICK_UNCHECKED
                    repoleldsameasperadd.ValueUnchecked = FormConstants.TICK_UNCHECKED
                    repoleldsameasperadd.Name = "eldsameasperadd"
                    grvwldnom.Columns(enumNomineeMembers.sameasperadd).ColumnEdit = repoleldsameasperadd
                ElseIf applicantType = FormConstants.APPLICANT_TYPE_GUARDIAN Then
                    repoleldguarsameasperadd.AutoHeight = False
                    repoleldguarsameasperadd.NullStyle = DevExpress.XtraEditors.Controls.StyleIndeterminate.Unchecked
                    repoleldguarsameasperadd.ValueChecked = FormConstants.TICK_CHECKED
                    repoleldguarsameasperadd.ValueGrayed = FormConstants.TICK_UNCHECKED
                    repoleldguarsameasperadd.ValueUnchecked = FormConstants.TICK_UNCHECKED
                    repoleldguarsameasperadd.Name = "eldguarsameasperadd"
                    grvwldguar.Columns(enumNomineeMembers.sameasperadd).ColumnEdit = repoleldguarsameasperadd
                End If

            Case Modes.RemovePerson
                If applicantType = FormConstants.APPLICANT_TYPE_OWNER Then
                    ' Unlike the address check boxes, the delete box stores CheckState.Checked and
                    ' CheckState.Unchecked. Any code reading the HDR_DEL column has to compare
                    ' against CheckState values rather than the tick constants.
                    repoleldnomdelete.AutoHeight = False
                    repoleldnomdelete.NullStyle = DevExpress.XtraEditors.Controls.StyleIndeterminate.Unchecked
                    repoleldnomdelete.ValueChecked = CheckState.Checked
                    repoleldnomdelete.ValueGrayed = FormConstants.TICK_UNCHECKED
                    repoleldnomdelete.ValueUnchecked = CheckState.Unchecked
                    repoleldnomdelete.Name = "eldnomdelete"
                    grvwldnom.Columns(enumNomineeMembers.HDR_DEL).ColumnEdit = repoleldnomdelete
                ElseIf applicantType = FormConstants.APPLICANT_TYPE_GUARDIAN Then
                    ' The guardian delete column mirrors the owner setup and also stores
                    ' CheckState values.
                    repoleldguarddelete.AutoHeight = False
                    repoleldguarddelete.NullStyle = DevExpress.XtraEditors.Controls.StyleIndeterminate.Unchecked
                    repoleldguarddelete.AutoHeight = False
                    repoleldguarddelete.ValueChecked = CheckState.Checked
                    repoleldguarddelete.ValueGrayed = FormConstants.TICK_UNCHECKED
                    repoleldguarddelete.ValueUnchecked = CheckState.Unchecked
                    repoleldguarddelete.Name = "eldguarddelete"
                    grvwldguar.Columns(enumNomineeMembers.HDR_DEL).ColumnEdit = repoleldguarddelete
                End If

            Case Modes.View
                If applicantType = FormConstants.APPLICANT_TYPE_OWNER Then
                    repolenomadd1.CharacterCasing = CharacterCasing.Upper
                    repolenomadd1.MaxLength = 55
                    repolenomadd1.Tag = msg_AddressCheck
                    repolenomadd1.Name = "eladd1"
                    grvwldnom.Columns(enumNomineeMembers.add1).ColumnEdit = repolenomadd1
                ElseIf applicantType = FormConstants.APPLICANT_TYPE_GUARDIAN Then
                    repolenomguaradd1.CharacterCasing = CharacterCasing.Upper
                    repolenomguaradd1.MaxLength = 55
                    repolenomguaradd1.Tag = msg_AddressCheck
                    repolenomguaradd1.Name = "guaradd1"
                    grvwldguar.Columns(enumNomineeMembers.add1).ColumnEdit = repolenomguaradd1
                End If

            Case Modes.CorresspondenceAddressFirst
                If applicantType = FormConstants.APPLICANT_TYPE_OWNER Then
                    repolenomadd2.CharacterCasing = CharacterCasing.Upper
                    repolenomadd2.MaxLength = 55
                    repolenomadd2.Tag = msg_AddressCheck
                    repolenomadd2.Name = "eladd2"
                    grvwldnom.Columns(enumNomineeMembers.add2).ColumnEdit = repolenomadd2
                ElseIf applicantType = FormConstants.APPLICANT_TYPE_GUARDIAN Then
                    repolenomguaradd2.CharacterCasing = CharacterCasing.Upper
                    repolenomguaradd2.MaxLength = 55
                    repolenomguaradd2.Tag = msg_AddressCheck
                    repolenomguaradd2.Name = "guaradd2"
                    grvwldguar.Columns(enumNomineeMembers.add2).ColumnEdit = repolenomguaradd2
                End If

            Case Modes.CorresspondenceAddressSecond
                If applicantType = FormConstants.APPLICANT_TYPE_OWNER Then
                    repolenomadd3.CharacterCasing = CharacterCasing.Upper
                    repolenomadd3.MaxLength = 55
                    repolenomadd3.Tag = msg_AddressCheck
                    repolenomadd3.Name = "eladd3"
                    grvwldnom.Columns(enumNomineeMembers.add3).ColumnEdit = repolenomadd3
                ElseIf applicantType = FormConstants.APPLICANT_TYPE_GUARDIAN Then
                    repolenomguaradd3.CharacterCasing = CharacterCasing.Upper
                    repolenomguaradd3.MaxLength = 55
                    repolenomguaradd3.Tag = msg_AddressCheck
                    repolenomguaradd3.Name = "guaradd3"
                    grvwldguar.Columns(enumNomineeMembers.add3).ColumnEdit = repolenomguaradd3
                End If

            Case Modes.Phone
                If applicantType = FormConstants.APPLICANT_TYPE_OWNER Then
                    ' Modes.Phone configures the panbut column. The regex mask accepts five
                    ' letters, four digits and one letter, for example ABCDE1234F, which is
                    ' exactly the 10 characters MaxLength allows.
                    repoleldnompanbut.CharacterCasing = CharacterCasing.Upper
                    repoleldnompanbut.MaxLength = 10
                    repoleldnompanbut.Tag = msg_PanButCheck
                    repoleldnompanbut.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.RegEx
                    ' Buttons(0) must already exist on this button editor; only its glyph kind is
                    ' changed, to the predefined Left arrow.
                    repoleldnompanbut.Buttons(0).Kind = DevExpress.XtraEditors.Controls.ButtonPredefines.Left
                    ' UseMaskAsDisplayFormat makes the cell display through the same mask. Upper
                    ' casing lets lower-case typing satisfy the [A-Z] classes.
                    repoleldnompanbut.Mask.UseMaskAsDisplayFormat = True
                    repoleldnompanbut.Mask.EditMask = "[A-Z]{5}[0-9]{4}[A-Z]{1}"
                    repoleldnompanbut.Name = "eldnompanbut"
                    grvwldnom.Columns(enumNomineeMembers.panbut).ColumnEdit = repoleldnompanbut
                ElseIf applicantType = FormConstants.APPLICANT_TYPE_GUARDIAN Then
                    ' The guardian PAN editor goes into the guarpanbut column, not panbut, so the
                    ' two grids use different column keys for this field.
                    repolenomguarPan.CharacterCasing = CharacterCasing.Upper
                    repolenomguarPan.MaxLength = 10
                    repolenomguarPan.Tag = msg_PanButCheck
                    repolenomguarPan.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.RegEx
                    repolenomguarPan.Buttons(0).Kind = DevExpress.XtraEditors.Controls.ButtonPredefines.Left
                    repolenomguarPan.Mask.UseMaskAsDisplayFormat = True
                    repolenomguarPan.Mask.EditMask = "[A-Z]{5}[0-9]{4}[A-Z]{1}"
                    repolenomguarPan.Name = "eldguartelpan"
                    grvwldguar.Columns(enumNomineeMembers.guarpanbut).ColumnEdit = repolenomguarPan
                End If

            Case Modes.Email
                If applicantType = FormConstants.APPLICANT_TYPE_OWNER Then
                    repolenomEmail.CharacterCasing = CharacterCasing.Lower
                    repolenomEmail.MaxLength = 50
                    repolenomEmail.Tag = msg_EmailCheck
                    repolenomEmail.Name = "eladdemail"
                    grvwldnom.Columns(enumNomineeMembers.email).ColumnEdit = repolenomEmail
                ElseIf applicantType = FormConstants.APPLICANT_TYPE_GUARDIAN Then
                    repolenomguarEmail.CharacterCasing = CharacterCasing.Lower
                    repolenomguarEmail.MaxLength = 50
                    repolenomguarEmail.Tag = msg_EmailCheck
                    repolenomguarEmail.Name = "guarelmail"
                    grvwldguar.Columns(enumNomineeMembers.email).ColumnEdit = repolenomguarEmail
                End If

            Case Modes.Phone1
                If applicantType = FormConstants.APPLICANT_TYPE_OWNER Then
                    ' Phone1 and MobileMaster both configure repolenomPhone and attach it to
                    ' different columns (telres and mobile). Both set identical MaxLength, Tag and
                    ' Name, so the order in which the two modes run does not change the result.
                    repolenomPhone.MaxLength = 17
                    repolenomPhone.Tag = FormConstants.errmsg_MobileCheck
                    repolenomPhone.Name = "eldntel1"
                    grvwldnom.Columns(enumNomineeMembers.telres).ColumnEdit = repolenomPhone
                ElseIf applicantType = FormConstants.APPLICANT_TYPE_GUARDIAN Then
                    repolenomguarPhone.MaxLength = 17
                    repolenomguarPhone.Tag = FormConstants.errmsg_MobileCheck
                    repolenomguarPhone.Name = "guartel1"
                    grvwldguar.Columns(enumNomineeMembers.telres).ColumnEdit = repolenomguarPhone
                End If

            Case Modes.Phone2
                If applicantType = FormConstants.APPLICANT_TYPE_OWNER Then
                    ' Second telephone column: up to 17 characters, tagged with the mobile-check
                    ' message from FormConstants.
                    repoleldnomtel2.MaxLength = 17
                    repoleldnomtel2.Tag = FormConstants.errmsg_MobileCheck
                    repoleldnomtel2.Name = "eldnomobil2"
                    grvwldnom.Columns(enumNomineeMembers.telres2).ColumnEdit = repoleldnomtel2
                ElseIf applicantType = FormConstants.APPLICANT_TYPE_GUARDIAN Then
                    repoleldguartel2.MaxLength = 17
                    repoleldguartel2.Tag = FormConstants.errmsg_MobileCheck
                    repoleldguartel2.Name = "eldguartelto2"
                    grvwldguar.Columns(enumNomineeMembers.telres2).ColumnEdit = repoleldguartel2
                End If

            Case Modes.OfficeNumber
                If applicantType = FormConstants.APPLICANT_TYPE_OWNER Then
                    ' Office number applies the same 17-character rule on its own editor for the
                    ' telOff column.
                    repoleldnomtel3.MaxLength = 17
                    repoleldnomtel3.Tag = FormConstants.errmsg_MobileCheck
                    repoleldnomtel3.Name = "eldnomobil2"
                    grvwldnom.Columns(enumNomineeMembers.telOff).ColumnEdit = repoleldnomtel3
                ElseIf applicantType = FormConstants.APPLICANT_TYPE_GUARDIAN Then
                    repoleldguartel3.MaxLength = 17
                    repoleldguartel3.Tag = FormConstants.errmsg_MobileCheck
                    repoleldguartel3.Name = "eldguartelto2"
                    grvwldguar.Columns(enumNomineeMembers.telOff).ColumnEdit = repoleldguartel3
                End If

            Case Modes.MobileMaster
                If applicantType = FormConstants.APPLICANT_TYPE_OWNER Then
                    ' Same settings as Phone1 on the same repolenomPhone item, which is now
                    ' attached to the mobile column as well.
                    repolenomPhone.MaxLength = 17
                    repolenomPhone.Tag = FormConstants.errmsg_MobileCheck
                    repolenomPhone.Name = "eldntel1"
                    grvwldnom.Columns(enumNomineeMembers.mobile).ColumnEdit = repolenomPhone
                ElseIf applicantType = FormConstants.APPLICANT_TYPE_GUARDIAN Then
                    repolenomguarPhone.MaxLength = 17
                    repolenomguarPhone.Tag = FormConstants.errmsg_MobileCheck
                    repolenomguarPhone.Name = "guartel1"
                    grvwldguar.Columns(enumNomineeMembers.mobile).ColumnEdit = repolenomguarPhone
                End If

            Case Modes.AddAadhaar1
                If applicantType = FormConstants.APPLICANT_TYPE_OWNER Then
                    ' The Aadhaar column accepts at most 12 characters; upper casing only affects
                    ' any letters typed.
                    repolenomUID.CharacterCasing = CharacterCasing.Upper
                    repolenomUID.MaxLength = 12
                    repolenomUID.Tag = msg_UIDCheck
                    repolenomUID.Name = "eladdadhar1"
                    grvwldnom.Columns(enumNomineeMembers.NOM_AADHAAR).ColumnEdit = repolenomUID
                ElseIf applicantType = FormConstants.APPLICANT_TYPE_GUARDIAN Then
                    repolenomguarUID.CharacterCasing = CharacterCasing.Upper
                    repolenomguarUID.MaxLength = 12
                    ' The guardian UID editor also switches to a RegEx mask used as its display
                    ' format. No EditMask is assigned here, so the pattern in effect is whatever
                    ' the item already carries.
                    repolenomguarUID.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.RegEx
                    repolenomguarUID.Mask.UseMaskAsDisplayFormat = True
                    repolenomguarUID.Tag = msg_UIDCheck
                    repolenomguarUID.Name = "guaruid"
                    grvwldguar.Columns(enumNomineeMembers.NOM_AADHAAR).ColumnEdit = repolenomguarUID
                End If

            Case Modes.PanMaster
                If applicantType = FormConstants.APPLICANT_TYPE_OWNER Then
                    ' Modes.PanMaster configures the perShare column: upper casing and a
                    ' 100-character limit.
                    repolenomPerShare.CharacterCasing = CharacterCasing.Upper
                    repolenomPerShare.MaxLength = 100
                    repolenomPerShare.Tag = FormConstants.errmsg_MobileCheck
                    repolenomPerShare.Name = "eldnomchphypan"
                    grvwldnom.Columns(enumNomineeMembers.perShare).ColumnEdit = repolenomPerShare
                ElseIf applicantType = FormConstants.APPLICANT_TYPE_GUARDIAN Then
                    repolenomguarPerShare.CharacterCasing = CharacterCasing.Upper
                    repolenomguarPerShare.MaxLength = 100
                    repolenomguarPerShare.Tag = FormConstants.errmsg_MobileCheck
                    repolenomguarPerShare.Name = "eldguarchphypan"
                    grvwldguar.Columns(enumNomineeMembers.perShare).ColumnEdit = repolenomguarPerShare
                End If

            Case Modes.ISD
                If applicantType = FormConstants.APPLICANT_TYPE_OWNER Then
                    ' ISD column: up to 10 characters, tagged with the UID-check message constant.
                    repolenomISD.MaxLength = 10
                    repolenomISD.Tag = msg_UIDCheck
                    repolenomISD.Name = "eldnomisd"
                    grvwldnom.Columns(enumNomineeMembers.ISD).ColumnEdit = repolenomISD
                ElseIf applicantType = FormConstants.APPLICANT_TYPE_GUARDIAN Then
                    repolenomguarISD.MaxLength = 10
                    repolenomguarISD.Tag = msg_UIDCheck
                    repolenomguarISD.Name = "guarisd"
                    grvwldguar.Columns(enumNomineeMembers.ISD).ColumnEdit = repolenomguarISD
                End If

            Case Modes.ExtNo
                If applicantType = FormConstants.APPLICANT_TYPE_OWNER Then
                    ' Modes.ExtNo limits the extNum column editor to 10 characters.
                    repoleldnomvid.MaxLength = 10
                    repoleldnomvid.Tag = msg_UIDCheck
                    repoleldnomvid.Name = "eldnomvid"
                    grvwldnom.Columns(enumNomineeMembers.extNum).ColumnEdit = repoleldnomvid
                ElseIf applicantType = FormConstants.APPLICANT_TYPE_GUARDIAN Then
                    repoleldguarvid.MaxLength = 10
                    repoleldguarvid.Tag = msg_UIDCheck
                    repoleldguarvid.Name = "eldguarvid"
                    grvwldguar.Columns(enumNomineeMembers.extNum).ColumnEdit = repoleldguarvid
                End If

            Case Modes.FaxNumber
                If applicantType = FormConstants.APPLICANT_TYPE_OWNER Then
                    ' Fax number: upper case, up to 15 characters.
                    repolenomFax.CharacterCasing = CharacterCasing.Upper
                    repolenomFax.MaxLength = 15
                    repolenomFax.Tag = FormConstants.errmsg_MobileCheck
                    repolenomFax.Name = "eldnomffxon"
                    grvwldnom.Columns(enumNomineeMembers.fax_num).ColumnEdit = repolenomFax
                ElseIf applicantType = FormConstants.APPLICANT_TYPE_GUARDIAN Then
                    repolenomguarFax.CharacterCasing = CharacterCasing.Upper
                    repolenomguarFax.MaxLength = 15
                    repolenomguarFax.Tag = FormConstants.errmsg_MobileCheck
                    repolenomguarFax.Name = "guarfax"
                    grvwldguar.Columns(enumNomineeMembers.fax_num).ColumnEdit = repolenomguarFax
                End If

            Case Modes.RelativeNumber
                If applicantType = FormConstants.APPLICANT_TYPE_OWNER Then
                    ' Relative number: 15-character limit. The owner editor gets no Tag here,
                    ' while the guardian one gets the mobile-check message.
                    repoleldnomrelid.MaxLength = 15
                    repoleldnomrelid.Name = "eldnomffxon"
                    grvwldnom.Columns(enumNomineeMembers.relative_num).ColumnEdit = repoleldnomrelid
                ElseIf applicantType = FormConstants.APPLICANT_TYPE_GUARDIAN Then
                    repoleldguarrelid.MaxLength = 15
                    repoleldguarrelid.Tag = FormConstants.errmsg_MobileCheck
                    repoleldguarrelid.Name = "guarfax"
                    grvwldguar.Columns(enumNomineeMembers.relative_num).ColumnEdit = repoleldguarrelid
                End If

            Case Modes.DateOfBirth
                If applicantType = FormConstants.APPLICANT_TYPE_OWNER Then
                    repoleldnomdob.MaxLength = 10
                    ' The advancing-caret date mask moves the caret to the next date part once the
                    ' current one is complete. The mask also formats the displayed value, and
                    ' MaxLength 10 bounds the typed text.
                    repoleldnomdob.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.DateTimeAdvancingCaret
                    repoleldnomdob.UseMaskAsDisplayFormat = True
                    repoleldnomdob.Name = "eldnomdob"
                    grvwldnom.Columns(enumNomineeMembers.dob).ColumnEdit = repoleldnomdob
                ElseIf applicantType = FormConstants.APPLICANT_TYPE_GUARDIAN Then
                    repoleldguardob.MaxLength = 10
                    repoleldguardob.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.DateTimeAdvancingCaret
                    repoleldguardob.UseMaskAsDisplayFormat = True
                    repoleldguardob.Name = "eldguardob"
                    grvwldguar.Columns(enumNomineeMembers.dob).ColumnEdit = repoleldguardob
                End If

            Case Modes.cdslCountry
                ' The country list is the distinct names from CDSL_COUNTRY_MST, sorted
                ' alphabetically.
                SqlStr += " select distinct Cntry_Name "
                SqlStr += " from CDSL_COUNTRY_MST order by Cntry_Name "
                ' When encryption is on, a fresh random suffix is appended after "~" and the whole
                ' string is encrypted before sending. The same flag is passed to
                ' GetServiceDataTable.
                If modGlobal.gEncryptFlag = FormConstants.TICK_CHECKED Then
                    ' The four random bytes form a UInt32; shifting right by 8 keeps its top 24
                    ' bits (0 to 16777215), and dividing by 16777216 (2^24) gives a value in [0,
                    ' 1) that a Single holds exactly. Example: bytes forming 0x80000000 shift to
                    ' 8388608, which gives 0.5. CStr then formats the result in the current
                    ' culture.
                    Dim saltBytes(3) As Byte
                    Using rng As System.Security.Cryptography.RandomNumberGenerator = System.Security.Cryptography.RandomNumberGenerator.Create()
                        rng.GetBytes(saltBytes)
                    End Using
                    ' The value is stored in the shared modGlobal.gRandomKey, overwriting any
                    ' earlier one, before it is appended to the query.
                    modGlobal.gRandomKey = CStr(CSng((BitConverter.ToUInt32(saltBytes, 0) >> 8) / 16777216.0))
                    SqlStr = SqlStr & "~" & modGlobal.gRandomKey
                    ' Both the plain and the encrypted query text are written at Debug level.
                    CCMService.Common.Logger.WriteLog(CCMService.Common.LogCategory.Debug, "SQL : " & SqlStr)
                    SqlStr = CCMService.Common.CommonCryptoEngine.EncryptSql(SqlStr, "YOUR_SQL_KEY_A")
                    CCMService.Common.Logger.WriteLog(CCMService.Common.LogCategory.Debug, "Encrypted SQL : " & SqlStr)
                End If
                ' Runs the query through the web service against gCdslDatabase on the first entry
                ' of gServerNames. A Nothing result skips both the binding and the Dispose.
                dtAddresstype = modWebService.GetServiceDataTable(SqlStr, modGlobal.gCdslDatabase, modGlobal.gCdslDatabase, modGlobal.gServerNames(0), strError, modGlobal.gEncryptFlag)
                If dtAddresstype IsNot Nothing Then
                    ' An empty result leaves the country column's editor untouched, but the table
                    ' is still disposed.
                    If dtAddresstype.Rows.Count > 0 Then
                        If applicantType = FormConstants.APPLICANT_TYPE_OWNER Then
                            With repolenomcountry
                                .AccessibleName = "eldnomcountry"
                                ' Clearing DataSource before binding the new DefaultView drops the
                                ' previous list, so a repeated call shows only the latest rows.
                                ' Display and value are both Cntry_Name, so the cell stores the
                                ' name itself.
                                .DataSource = Nothing
                                .DataSource = dtAddresstype.DefaultView
                                .DisplayMember = "Cntry_Name"
                                .ValueMember = "Cntry_Name"
                                .AutoHeight = False
                                ' AutoComplete and ImmediatePopup open the list and complete
                                ' entries as the user types. Tab closes the popup, HideTextEditor
                                ' limits entry to choosing from the list, and blank NullText shows
                                ' an empty cell when there is no value.
                                .AutoComplete = True
                                .ImmediatePopup = True
                                .CloseUpKey = New DevExpress.Utils.KeyShortcut(Keys.Tab)
                                .TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.HideTextEditor
                                .NullText = ""
                            End With
                            grvwldnom.Columns(enumNomineeMembers.country).ColumnEdit = repolenomcountry
                        ElseIf applicantType = FormConstants.APPLICANT_TYPE_GUARDIAN Then
                            With repolenomguarcountry
                                ' The guardian country lookup gets the same settings as the owner
                                ' one, attached to grvwldguar.
                                .AccessibleName = "eldguarcountry"
                                .DataSource = Nothing
                                .DataSource = dtAddresstype.DefaultView
                                .DisplayMember = "Cntry_Name"
                                .ValueMember = "Cntry_Name"
                                .AutoHeight = False
                                .AutoComplete = True
                                .ImmediatePopup = True
                                .CloseUpKey = New DevExpress.Utils.KeyShortcut(Keys.Tab)
                                .TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.HideTextEditor
                                .NullText = ""
                            End With
                            grvwldguar.Columns(enumNomineeMembers.country).ColumnEdit = repolenomguarcountry
                        End If
                    End If
                    dtAddresstype.Dispose()
                End If

            Case Modes.Pin
                If applicantType = FormConstants.APPLICANT_TYPE_OWNER Then
                    ' PIN code is upper-cased and limited to 6 characters; AccessibleName and Name
                    ' carry the same string.
                    repolenomPin.CharacterCasing = CharacterCasing.Upper
                    repolenomPin.AccessibleName = "eladdpin"
                    repolenomPin.MaxLength = 6
                    repolenomPin.Tag = msg_PinCodeCheck
                    repolenomPin.Name = "eladdpin"
                    grvwldnom.Columns(enumNomineeMembers.pincdadd).ColumnEdit = repolenomPin
                ElseIf applicantType = FormConstants.APPLICANT_TYPE_GUARDIAN Then
                    repolenomguarPin.CharacterCasing = CharacterCasing.Upper
                    repolenomguarPin.AccessibleName = "guarpin"
                    repolenomguarPin.MaxLength = 6
                    repolenomguarPin.Tag = msg_PinCodeCheck
                    repolenomguarPin.Name = "guarpin"
                    grvwldguar.Columns(enumNomineeMembers.pincdadd).ColumnEdit = repolenomguarPin
                End If

            Case Modes.WorkOccupationDetails
                ' The state query is built from the text in ctxtldnomineecountry at the moment of
                ' the call, so this mode has to run after the country is known. The literal 3 is
                ' passed through to clsQueries.getStateLookup unchanged.
                SqlStr = clsQueries.getStateLookup(modGlobal.gCdslSchema, 3, ctxtldnomineecountry.Text, modGlobal.gEncryptFlag)
                ' Unlike the web-service lookups, this table comes from modGlobal.GetDataTable and
                ' is not disposed at the end of the case.
                dtAddresstype = modGlobal.GetDataTable(SqlStr, modGlobal.gEncryptFlag)
                If applicantType = FormConstants.APPLICANT_TYPE_OWNER Then
                    With repoleldnomstate
                        .AccessibleName = "eldnomstate"
                        .DataSource = Nothing
                        .DataSource = dtAddresstype.DefaultView
                        ' Display and value both use DropDownCodes.state_idntfd, so the cell holds
                        ' the displayed text.
                        .DisplayMember = DropDownCodes.state_idntfd
                        .ValueMember = DropDownCodes.state_idntfd
                        .AutoHeight = False
                        .AutoComplete = True
                        .ImmediatePopup = True
                        .CloseUpKey = New DevExpress.Utils.KeyShortcut(Keys.Tab)
                        .TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.HideTextEditor
                        .NullText = ""
                    End With
                    grvwldnom.Columns(enumNomineeMembers.state).ColumnEdit = repoleldnomstate
                ElseIf applicantType = FormConstants.APPLICANT_TYPE_GUARDIAN Then
                    With repoleldguarstate
                        .AccessibleName = "eldguarstate"
                        .DataSource = Nothing
                        .DataSource = dtAddresstype.DefaultView
                        .DisplayMember = DropDownCodes.state_idntfd
                        .ValueMember = DropDownCodes.state_idntfd
                        .AutoHeight = False
                        .AutoComplete = True
                        .ImmediatePopup = True
                        .CloseUpKey = New DevExpress.Utils.KeyShortcut(Keys.Tab)
                        .TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.HideTextEditor
                        .NullText = ""
                    End With
                    grvwldguar.Columns(enumNomineeMembers.state).ColumnEdit = repoleldguarstate
                End If

            Case Modes.addresscityroom
                If applicantType = FormConstants.APPLICANT_TYPE_OWNER Then
                    ' City: upper case, up to 25 characters.
                    repolenomCity.CharacterCasing = CharacterCasing.Upper
                    repolenomCity.MaxLength = 25
                    repolenomCity.Tag = msg_CityCheck
                    repolenomCity.Name = "eladdcity"
                    grvwldnom.Columns(enumNomineeMembers.city).ColumnEdit = repolenomCity
                ElseIf applicantType = FormConstants.APPLICANT_TYPE_GUARDIAN Then
                    repolenomguarCity.CharacterCasing = CharacterCasing.Upper
                    repolenomguarCity.MaxLength = 25
                    repolenomguarCity.Tag = msg_CityCheck
                    repolenomguarCity.Name = "guarcity"
                    grvwldguar.Columns(enumNomineeMembers.city).ColumnEdit = repolenomguarCity
                End If

            Case Modes.isMinor
                ' The minor check box is configured only for the owner grid and stores tick
                ' constants, like the address check boxes.
                If applicantType = FormConstants.APPLICANT_TYPE_OWNER Then
                    repoleldnomminor.AutoHeight = False
                    repoleldnomminor.NullStyle = DevExpress.XtraEditors.Controls.StyleIndeterminate.Unchecked
                    repoleldnomminor.ValueChecked = FormConstants.TICK_CHECKED
                    repoleldnomminor.ValueGrayed = FormConstants.TICK_UNCHECKED
                    repoleldnomminor.ValueUnchecked = FormConstants.TICK_UNCHECKED
                    repoleldnomminor.Name = "eldnomminor"
                    grvwldnom.Columns(enumNomineeMembers.minor).ColumnEdit = repoleldnomminor
                End If

            Case Modes.idProofType
                If applicantType = FormConstants.APPLICANT_TYPE_OWNER Then
                    ' ID proof types are read as code/description pairs ordered by code, from a
                    ' table named with its database prefix. This mode has no guardian branch.
                    SqlStr += " select distinct TAB_ID_CODE ,TAB_ID_DESC  from CDAS_PROD..TMTAB_IDENTIFICATION_NEW order by TAB_ID_CODE"
                    ' Same encryption path as the country lookup, which again refreshes
                    ' modGlobal.gRandomKey.
                    If modGlobal.gEncryptFlag = FormConstants.TICK_CHECKED Then
                        Dim saltBytes(3) As Byte
                        Using rng As System.Security.Cryptography.RandomNumberGenerator = System.Security.Cryptography.RandomNumberGenerator.Create()
                            rng.GetBytes(saltBytes)
                        End Using
                        modGlobal.gRandomKey = CStr(CSng((BitConverter.ToUInt32(saltBytes, 0) >> 8) / 16777216.0))
                        SqlStr = SqlStr & "~" & modGlobal.gRandomKey
                        CCMService.Common.Logger.WriteLog(CCMService.Common.LogCategory.Debug, "SQL : " & SqlStr)
                        SqlStr = CCMService.Common.CommonCryptoEngine.EncryptSql(SqlStr, "YOUR_SQL_KEY_B")
                        CCMService.Common.Logger.WriteLog(CCMService.Common.LogCategory.Debug, "Encrypted SQL : " & SqlStr)
                    End If
                    With repoleldnomidproof
                        .AccessibleName = "idproof"
                        .DataSource = Nothing
                        ' This call passes gCdasDatabase as the second database argument, whereas
                        ' the country lookup passes gCdslDatabase twice. A Nothing result leaves
                        ' DataSource empty, but the remaining settings still apply.
                        Dim dtIdProof As DataTable = modWebService.GetServiceDataTable(SqlStr, modGlobal.gCdslDatabase, modGlobal.gCdasDatabase, modGlobal.gServerNames(0), strError, modGlobal.gEncryptFlag)
                        If dtIdProof IsNot Nothing Then .DataSource = dtIdProof.DefaultView
                        ' The list shows TAB_ID_DESC but the cell stores TAB_ID_CODE, so saved
                        ' values are codes, not descriptions.
                        .DisplayMember = "TAB_ID_DESC"
                        .ValueMember = "TAB_ID_CODE"
                        .AutoHeight = False
                        .AutoComplete = True
                        .ImmediatePopup = True
                        .CloseUpKey = New DevExpress.Utils.KeyShortcut(Keys.Tab)
                        .TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.HideTextEditor
                        .NullText = ""
                    End With
                    grvwldnom.Columns(enumNomineeMembers.IDPROOF).ColumnEdit = repoleldnomidproof
                End If

            Case Modes.idProofNumber
                If applicantType = FormConstants.APPLICANT_TYPE_OWNER Then
                    ' Proof number: upper case, up to 25 characters, owner grid only.
                    repoleldnomproofnumber.CharacterCasing = CharacterCasing.Upper
                    repoleldnomproofnumber.MaxLength = 25
                    repoleldnomproofnumber.Name = "eldnomidproof"
                    grvwldnom.Columns(enumNomineeMembers.proofNum).ColumnEdit = repoleldnomproofnumber
                End If

            Case Modes.relation
                If applicantType = FormConstants.APPLICANT_TYPE_OWNER Then
                    ' The relation list comes from clsQueries.getCDSLNomineerelation; the literal
                    ' 2 is passed through as given.
                    SqlStr = clsQueries.getCDSLNomineerelation(modGlobal.gCdslSchema, 2, modGlobal.gEncryptFlag)
                    dtAddresstype = modGlobal.GetDataTable(SqlStr, modGlobal.gEncryptFlag)
                    With repoleldnomrelation
                        .AccessibleName = "eldnomrelation"
                        .DataSource = Nothing
                        .DataSource = dtAddresstype.DefaultView
                        ' Display and value are both DropDownCodes.NomineeRelName, so the cell
                        ' keeps the relation name.
                        .DisplayMember = DropDownCodes.NomineeRelName
                        .ValueMember = DropDownCodes.NomineeRelName
                        .AutoHeight = False
                        .AutoComplete = True
                        .ImmediatePopup = True
                        .CloseUpKey = New DevExpress.Utils.KeyShortcut(Keys.Tab)
                        .TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.HideTextEditor
                        .NullText = ""
                    End With
                    grvwldnom.Columns(enumNomineeMembers.nom_relation).ColumnEdit = repoleldnomrelation
                End If
                ' This sits outside the owner check, so it runs for every applicant type. For a
                ' non-owner call it disposes the empty table created at the top of the method.
                dtAddresstype.Dispose()

        End Select

    End Sub

End Class
