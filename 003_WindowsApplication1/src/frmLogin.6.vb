' Checks a login after the database connection is made, but only when the authentication provider
' is the number 0. It verifies the password through the database and may offer a password change.
' It then checks employee status, work unit, signature, web-service enablement, expiry date and
' application role. Along the way it fills shared values such as UserID, Password, the CCurrent
' profile fields and CTandaTanganSignPWRC. Each refusal shows a message, or for a passed expiry
' date nothing, and returns False, and exceptions go to CatchManager. Two helpers react to the
' external IP address for password-change options, and the exit button marks the form as allowed
' to close.
Option Compare Text

Imports DevExpress.XtraEditors.BaseEditManager
Imports System.Data.OleDb
Imports Oracle.ManagedDataAccess.Client
Imports DevExpress.XtraBars.Docking
Imports CCMService.Entity
Imports DevExpress.Utils.Params
Imports System.Configuration
Imports DevExpress.Pdf.Native
Imports DevExpress.XtraEditors
Imports CCMService.Common

Partial Public Class frmLogin
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Holds the security schema query text, which may be suffixed and encrypted before being
    ''' passed to CheckPasswordDb.
    ''' </summary>
    Private sqlTEXT As String
    ''' <summary>
    ''' Set to True only by btnExit_Click in this code, just before the form closes.
    ''' </summary>
    Private allowClose As Boolean
    ''' <summary>
    ''' Read as a number by AfterConnectValidate: 0 selects database authentication, other numbers
    ''' are handled by the provider branch below.
    ''' </summary>
    Private _authProvider As String
    ''' <summary>
    ''' Comma-separated list of IP addresses that CekOpsiGantiPassword searches for IP_Ext_Address.
    ''' </summary>
    Private OpsiGGProfileAJ As String
    ''' <summary>
    ''' Holds the text of the last Rnd() value appended to a query or user ID before encryption.
    ''' </summary>
    Private RndTMP As String

    Public Function AfterConnectValidate() As Boolean

        Dim result As DialogResult
        Dim sErrMsg As String = String.Empty
        Timer1.Enabled = True
        Try
            'Jika Autentifikasi menggunakan DB
            If IsNumeric(_authProvider) Then
                If Val(_authProvider) = 0 Then
                    UserID = UCase(ctxtUser.Text)
                    Password = cTxtPassword.Text

                    'ekstrak tuple hasil dari CheckPasswordUserAutentifikasiDB
                    Dim _data As Tuple(Of DataSet, String) = CheckPasswordUserAutentifikasiDB()
                    ' Jika hasilnya string & berisikan pesan teks dari DB, maka tampilkan
                    If _data.Item2.Substring(0, 2) <> "08" Then
                        result = cWarningAuth(_data.Item2, Nothing, MessageBoxButtons.OK, MessageBoxIcon.Information, Me)
                        Return False
                    End If

                    ' With ENCR_DECR_SPEC_QRY = 1, a "{" and a random number are appended before
                    ' encryption, so "schema" becomes for example "schema{0.7055475". The plain
                    ' text is logged before it is encrypted.
                    sqlTEXT = cSkemaSecurity
                    If ENCR_DECR_SPEC_QRY = 1 Then
                        RndTMP = Rnd()
                        sqlTEXT = sqlTEXT & "{" & RndTMP
                        Logger.WriteLog(LogCategory.Debug, "PVBB SQL: " & sqlTEXT)
                        sqlTEXT = CommonCryptoEngine.EncryptSql(sqlTEXT, "Y")
                    End If
                    Dim paramSql As String = sqlTEXT
                    Dim paramUName As String = UserID
                    Dim paramPass As String = Password
                    Dim paramuRole As String = uRole(0)

                    Dim xparam3 As String = ""
                    Dim profileData As DataTable = GeneralSQL.CheckPasswordDb(paramSql, paramUName, paramPass, paramuRole, xparam3, Nothing)


                    If Not profileData Is Nothing Then
                        ' The first row is read without a row-count check, and p_HasValue must fit
                        ' in Int16. A value of -1 means no prompt, while any other value, say 5,
                        ' is placed in the {0} slot of the question.
                        Dim paramData As Integer = Convert.ToInt16(profileData.Rows(0).Item("p_HasValue"))
                        If paramData <> -1 Then
                            If XtraMessageBox.Show(String.Format(CStr("" &
                                                                 GetTeksPesan(cKodePesanSistem) &
                                                                 cPertanyaanGantiPassMasaAktifPassHanyaTinggal),
                                                                  paramData),
                                    $" {ctanya}", MessageBoxButtons.YesNo) = DialogResult.Yes Then
                                ' Answering Yes opens the change dialog modally, copies
                                ' PasswordBaru into the password box and returns False, so the
                                ' user logs in again with the new password. Answering No continues
                                ' the checks.
                                GantiPasswordAktif = True
                                Dim frmGanti As New FrmChangePswd()
                                frmGanti.mcuserid = UCase(ctxtUser.Text)
                                frmGanti.ShowDialog()
                                cTxtPassword.Text = PasswordBaru
                                Return False
                            End If
                        End If
                    End If

                    'Jika terdapat data pada table pegawai
                    If _data.Item1.Tables(cTBLPEGAWAI) IsNot Nothing Then
                        If _data.Item1.Tables(cTBLPEGAWAI).Rows.Count > 0 Then
                            sErrMsg = _data.Item1.Tables(cTBLPEGAWAI).Rows(0).Item("StatusPegawai").ToString
                        End If
                    End If
                    ' String.Equals is ordinal and case-sensitive, unaffected by Option Compare
                    ' Text. sErrMsg is still empty when the employee table is missing or has no
                    ' rows.
                    CStatusPegawai = IIf(sErrMsg.Equals(cStatusPensiun), cUserNonAktif, cUserAktif)
                    'Jika terdapat data pada table WAKTU
                    If _data.Item1.Tables(cTBLWAKTU) IsNot Nothing Then
                        ' If the time table is missing, the check is skipped. If it has no rows,
                        ' the login is refused with the redirect note. If its first SATUKERJA_ID
                        ' is blank after trimming, the login is refused without that note.
                        If _data.Item1.Tables(cTBLWAKTU).Rows.Count > 0 Then
                            sErrMsg = _data.Item1.Tables(cTBLWAKTU).Rows(0).Item("SATUKERJA_ID").ToString
                            If String.IsNullOrEmpty(sErrMsg.Trim) Then
                                result = XtraMessageBox.Show(cAnggotaTidakTerdaftar &
                                                             cPengecekanSatkerAnggota &
                                                             vbCrLf &
                                                             cHubungi, cAnggotaSTATUS)
                                Return False
                            End If
                        Else
                            result = XtraMessageBox.Show(cAnggotaTidakTerdaftar &
                                cPengecekanSatkerAnggota &
                                vbCrLf &
                                cHubungi & " " & cUHarapDialihkan, cAnggotaSTATUS)
                            Return False
                        End If
                    End If


                    ' Clears the SATUKERJA_ID text so it cannot be taken for a signature value
                    ' below.
                    sErrMsg = String.Empty
                    'Jika terdapat data pada table SIGNPASSWORC
                    If _data.Item1.Tables(CTBLSIGNPASSWORC) IsNot Nothing Then
                        If _data.Item1.Tables(CTBLSIGNPASSWORC).Rows.Count > 0 Then
                            sErrMsg = _data.Item1.Tables(CTBLSIGNPASSWORC).Rows(0).Item("SIGNPWRC").ToString
                            If sErrMsg = "" Then
                                result = cWarningAuth(cTandatanganBelumTerdaftar, cAnggotaSTATUS, MessageBoxButtons.OK, MessageBoxIcon.Information, Me)

                                Return False
                            End If
                        End If
                    End If

                    ' When the signature table is missing or empty, this stores an empty
                    ' string.
                    CTandaTanganSignPWRC = sErrMsg

                    Dim oDTPRofile As DataTable = CryptingEngine.GetProfileDetails()

                    If Not oDTPRofile Is Nothing Then
                        If oDTPRofile.Rows.Count > 0 Then
                            CCurrentNamaLengkap = oDTPRofile.Rows(0).Item("FULLNAME").ToString
                            CCurrentNamaFinalLengkap = oDTPRofile.Rows(0).Item("ALIAS").ToString
                            CCurrentPangkat = oDTPRofile.Rows(0).Item("PANGKAT").ToString
                            CCurrentJabatan = oDTPRofile.Rows(0).Item("JABATANS").ToString
                            CCurrentSatker = oDTPRofile.Rows(0).Item("SKMETA").ToString
                            CCurrentSatkerCabang = oDTPRofile.Rows(0).Item("CABANG").ToString
                            CCurrentPhoto = oDTPRofile.Rows(0).Item("image").ToString
                            CCurrentInfoTambahan1 = oDTPRofile.Rows(0).Item("INFO_TAMBAHAN_1").ToString
                            CCurrentInfoTambahan2 = oDTPRofile.Rows(0).Item("INFO_TAMBAHAN_2").ToString
                        End If
                    End If

                    'Jika terdapat data pada table WEB SETTING
                    If _data.Item1.Tables.Contains(CTBLWEBSERVICESETTING) Then
                        If _data.Item1.Tables(CTBLWEBSERVICESETTING) IsNot Nothing Then
                            If _data.Item1.Tables(CTBLWEBSERVICESETTING).Rows.Count > 0 Then
                                If _data.Item1.Tables(CTBLWEBSERVICESETTING).Rows(0).Item("CCM_URI_WCF") <> "" Then
                                    ' The trimmed user name is wrapped in braces, so " abc "
                                    ' becomes "{abc}". With encryption on, it then becomes
                                    ' "{abc}{" plus a random number before being encrypted.
                                    Dim XUserId As String = String.Concat("{", ctxtUser.Text.Trim, "}")

                                    If ENCR_DECR_SPEC_QRY = 1 Then

                                        RndTMP = Rnd()
                                        XUserId = XUserId & "{" & RndTMP
                                        Logger.WriteLog(LogCategory.Debug, "PVBB SQL: " & XUserId)
                                        XUserId = CommonCryptoEngine.EncryptSql(XUserId, "Y")
                                        Logger.WriteLog(LogCategory.Debug, "PVBB ENCR: " & XUserId)
                                    End If
                                    Dim ErrMsg As String = GeneralSQL.CheckUserEnable(XUserId, Nothing)
                                    ' Option Compare Text makes this comparison case-insensitive,
                                    ' so "ok" also passes. Any other text is shown as the refusal
                                    ' message.
                                    If ErrMsg <> "OK" Then
                                        result = cWarningAuth(ErrMsg, Nothing, MessageBoxButtons.OK, MessageBoxIcon.Information, Me)
                                        Return False
                                    End If
                                End If
                            End If
                        End If
                    End If


                    Dim cExpireDate As String = cTanggalBatasExpire
                    If _data.Item1.Tables.Contains(CTBLWAKTU2) Then

                        If _data.Item1.Tables(CTBLWAKTU2) IsNot Nothing Then
                            If _data.Item1.Tables(CTBLWAKTU2).Rows.Count > 0 Then
                                ' An EXDATE on or after cTanggalBatasExpire refuses the login with
                                ' no message shown.
                                If Date.Compare(CDate(_data.Item1.Tables(CTBLWAKTU2).Rows(0).Item("EXDATE")),
                                                    CDate(cExpireDate)) >= 0 Then
                                    Return False
                                Else
                                    Dim bedanHari As Int32 = DateDiff("D",
                                                               CDate(_data.Item1.Tables(CTBLWAKTU2).Rows(0).Item("EXDATE")),
                                                               CDate(cExpireDate))
                                End If


                            End If
                        End If
                    End If

                    ' The role string is compared as a number for end-user apps, where it must
                    ' equal 0, and a non-numeric role there throws into the Catch. For Kasatker
                    ' apps it must match cHurufY, case-insensitively. Other app types skip the
                    ' role check.
                    Dim UserRole As String = GetUserAppRole()
                    If UserAppType = CEndUserApp Then
                        If UserRole <> 0 Then

                            result = cWarningAuth(cAkunTidakVerifikasi & vbCrLf &
                                                        cHubungi & " ", cSystemInfo,
                                                          MessageBoxButtons.OK, MessageBoxIcon.Information, Me)

                            Return False
                        End If
                    ElseIf UserAppType = CKasatkerApp Then
                        If UserRole <> cHurufY Then
                            result = cWarningAuth(cAkunTidakVerifikasi & vbCrLf &
                                                        cHubungi & " ", cSystemInfo,
                                                          MessageBoxButtons.OK, MessageBoxIcon.Information, Nothing)

                            Return False
                        End If
                    End If

                    ' The relogin flag is set before both forms close, and the wait form is hidden
                    ' last.
                    frmReLogin.mbRelogin = True
                    Me.Close()
                    frmReLogin.Close()
                    WaitForm.Instance.Visible = False
                    Return True
                Else

                    ' Numbers below 2.8, such as 1 or -1, get a warning. Values of 2.8 or more
                    ' fall through to the Return True after the If without any check.
                    If Val(_authProvider) < 2.8 Then
                        result = cWarningAuth(cJangalPaksa,
                                                  cSystemInfo, MessageBoxButtons.OK,
                                                  MessageBoxIcon.Information, Nothing)
                        Return False
                    End If

                End If
            Else
                ' This branch is reached when the provider is not a number.
                result = cWarningAuth(CStr(cTerjadiKesalahan & GetTeksPesan(cKodePesanSistem) & ""),
                                      $"{cSystemInfo}", MessageBoxButtons.OK, MessageBoxIcon.Information, Nothing)
                Return False
            End If

            Return True
        Catch ex As Exception
            ' Any exception from the lookups, conversions or row access ends here and the login
            ' counts as failed.
            CatchManager(ex, Me)
            Return False
        End Try

    End Function


    ''' <summary>
    ''' Returns True when the external IP is empty or blank. It returns False after an advisory
    ''' message only when GROUPAD(16) differs from the IP, compared ordinally, and the login type is
    ''' 1. Both sides of the non-short-circuit And are always evaluated.
    ''' </summary>
    Private Function CheckingOpsiGantiPassword() As Boolean

        If String.IsNullOrEmpty(IP_Ext_Address.Trim) Then
            Return True

        ElseIf Not GROUPAD(16).Equals(IP_Ext_Address) And
                    CtrlUCLoginType.LoginType = 1 Then
            Dim _anjuran As DialogResult = cWarningAuth($"{cPertanyaanGantiPassAnjuran}",
                                                            Nothing, MessageBoxButtons.OK, MessageBoxIcon.Information, Me)
            Return False
        Else
            Return True
        End If


    End Function

    ''' <summary>
    ''' Always returns True, and its real effect is through SetSignSecond and the login control's
    ''' ServiceUri. Unlike CheckingOpsiGantiPassword, it does not trim the IP first, so a blank-only
    ''' address counts as present.
    ''' </summary>
    Private Function CekOpsiGantiPassword() As Boolean
        'Ada opsi ganti password
        Dim result As Boolean
        If Not String.IsNullOrEmpty(IP_Ext_Address) Then
            ' Matching is exact per trimmed entry and is not affected by Option Compare Text.
            ' Spaces around each entry are ignored. OpsiGGProfileAJ must be set before
            ' this runs.
            result = OpsiGGProfileAJ.Split(","c).Select(Function(s) s.Trim()).Contains(IP_Ext_Address)
            SetSignSecond(result)
        Else
            ' When there is no external IP, the method returns before the service URI is assigned.
            SetSignSecond(False)
            Return True
        End If

        ' The login control keeps its previous ServiceUri when CCMPublicServiceURI is empty.
        If Not String.IsNullOrEmpty(CCMPublicServiceURI) Then

            CtrlUCLoginType.ServiceUri = CCMPublicServiceURI
        End If

        Return True

    End Function


    ''' <summary>
    ''' Sets the close permission before calling Close, so closing handlers see it as already
    ''' granted.
    ''' </summary>
    Private Sub btnExit_Click(sender As Object, e As EventArgs) Handles btnExit.Click
        allowClose = True
        Me.Close()
    End Sub

End Class
