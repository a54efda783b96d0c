' Builds the lookup, grid and edit data for a direct-client form: each routine asks
' objclsldmasterdetails for a query string, turns it into a DataTable with GetDtbySplit and binds
' the result to a grid or lookup editor. NavDtridParam fills the edit fields from one stored
' record, keeps its firm number in intclientcode and then calls LoadFirmConfiguration, which ticks
' the firms linked to that client. LoadMainClientCode reads Status and intclientcode, so it
' depends on those being set first. Option Compare Text makes the string tests below
' case-insensitive, and every routine hands exceptions to ErrorLog instead of raising them.
Option Compare Text

Imports TORVEDOR
Imports CCMService.Common

Imports DevExpress.XtraSpreadsheet.Commands
Imports DevExpress.Utils
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraSpreadsheet
Imports DevExpress.XtraBars
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.Xpo.DB.Helpers

Partial Public Class FrmLdDirectClientMaster
    Inherits DevExpress.XtraEditors.XtraForm

    Private objclsldmasterdetails As clsLdmasterdetails
    ''' <summary>
    ''' Firm list shared by LoadFirmConfiguration and LoadCheckedFimCom; each call replaces it, and
    ''' its Status column is set to 1 for firms linked to the current client.
    ''' </summary>
    Private dtFirm As DataTable
    ''' <summary>
    ''' Main client codes bound to leMainClientCode by LoadMainClientCode.
    ''' </summary>
    Private dtdpid As DataTable

    ''' <summary>
    ''' Firm number of the record loaded by NavDtridParam; while empty, LoadMainClientCode filters
    ''' by the firms checked in chkCmbFirm instead.
    ''' </summary>
    Private intclientcode As String
    ''' <summary>
    ''' Firms already linked to the current direct client, matched against dtFirm by FirmNumber.
    ''' </summary>
    Private dtLDFirmwise As DataTable
    ''' <summary>
    ''' Compared with PrjConst.LDEditstatus and PrjConst.LDAddStatus to decide whether the main-code
    ''' query gets a firm filter.
    ''' </summary>
    Private Status As String
    Private Sub LoadFirmConfiguration(ThisCode As String, Optional ByVal strLDMainclientCode As String = Nothing)

        Try


            Dim strFirmName As String = ""
            Dim strTableName As String = ""
            strFirmName = objclsldmasterdetails.getALLFirmnumber(PrjConst.Client_Code, 1, PrjConst.Firm_Number)
            dtFirm = GetDtbySplit(strFirmName, PrjConst.DecGblCC, PrjConst.ZENSATRODecPwd, PrjConst.gblConnection(0), strTableName, PrjConst.Firm_Number)

            grConFirm.DataSource = dtFirm

            ' A Nothing argument compares equal to "" here, so a missing code skips the
            ' linked-firm lookup and leaves every firm as loaded.
            If ThisCode <> "" Then

                Dim strLDdtFirm As String = "", strTableNameLD As String = ""

                If strLDMainclientCode <> "" Then
                    strLDdtFirm = objclsldmasterdetails.getLDDirectclientmaster(PrjConst.Client_Code, 3, ThisCode, strLDMainclientCode, PrjConst.Firm_Number)
                Else
                    strLDdtFirm = objclsldmasterdetails.getLDDirectclientmaster(PrjConst.Client_Code, 3, ThisCode, "", PrjConst.Firm_Number)
                End If


                dtLDFirmwise = GetDtbySplit(strLDdtFirm, PrjConst.DecGblCC, PrjConst.ZENSATRODecPwd, PrjConst.gblConnection(0), strTableNameLD, PrjConst.Firm_Number)


                If dtLDFirmwise IsNot Nothing Then
                    If dtLDFirmwise.Rows.Count > 0 Then
                        Dim x As Integer = dtLDFirmwise.Rows.Count
                        For r As Integer = 0 To x
                            ' Maps 1 to checked and 0 to unchecked, and shows a null Status as
                            ' grayed with text "0".
                            With RepositoryItemCheckEdit1
                                .ValueChecked = 1D      'Checked 
                                .ValueUnchecked = 0D    'Not checked
                                .ValueGrayed = 0D   'Grayed
                                .NullStyle = StyleIndeterminate.Grayed
                                .NullText = CStr(0D)

                            End With
                            ' Inner join on FirmNumber that yields only dtFirm rows; for example
                            ' firms A, B, C joined with linked firm B gives just B, so only B's
                            ' Status becomes 1 and A and C keep their loaded value.
                            Dim JoinData = From objConFirm As DataRow In dtFirm.Rows Join objdtLDFirmwise In dtLDFirmwise.AsEnumerable On objConFirm("FirmNumber") Equals objdtLDFirmwise("FirmNumber")
                                           Select objConFirm

                            For Each Row In JoinData.ToList
                                Row.Item("Status") = 1  'checked
                            Next
                            grConFirm.DataSource = dtFirm
                            grVwFirm.Columns("Status").ColumnEdit = RepositoryItemCheckEdit1

                        Next

                        ' The checked combo only shows the first linked firm's number, whatever
                        ' the number of rows.
                        chkCmbFirm.Text = dtLDFirmwise.Rows(0)("FirmNumber").ToString().Trim()
                    End If
                End If

            End If
        Catch ex As Exception
            ErrorLog(ex, Me)
        End Try
    End Sub


    Private Sub LoadCheckedFimCom()
        Try

            Dim strFirmName As String = ""
            Dim strTableName As String = ""
            strFirmName = objclsldmasterdetails.getALLFirmnumber(PrjConst.Client_Code, 1, PrjConst.Firm_Number)
            dtFirm = GetDtbySplit(strFirmName, PrjConst.DecGblCC, PrjConst.ZENSATRODecPwd, PrjConst.gblConnection(0), strTableName, PrjConst.Firm_Number)


            grConFirm.DataSource = dtFirm

            With chkCmbFirm
                ' Calls GetDtbySplit a second time with the same inputs instead of reusing dtFirm
                ' for the combo's data source.
                .Properties.DataSource = GetDtbySplit(strFirmName, PrjConst.DecGblCC, PrjConst.ZENSATRODecPwd, PrjConst.gblConnection(0), strTableName, PrjConst.Firm_Number)
                .Properties.DisplayMember = "FirmNumber"
                ' Display and value are both FirmNumber, so EditValue holds firm numbers, which
                ' LoadMainClientCode joins into its filter.
                .Properties.ValueMember = "FirmNumber"
            End With
        Catch ex As Exception
            ErrorLog(ex, Me)
        End Try
    End Sub
    Private Sub LoadMainClientCode()
        Try
            Dim strmaincode As String = ""

            Dim strTablemaincode As String = ""
            strmaincode = objclsldmasterdetails.getLDDirectclientmaster(PrjConst.Client_Code, 5, "", "", PrjConst.Firm_Number)

            ' In this mode the string arrives encrypted; it is decrypted and only the part before
            ' the first PrjConst.reclimit separator is kept.
            If PrjConst.Firm_Number = PrjConst.CCMDecPwd Then
                strmaincode = CommonCryptoEngine.DecryptSql(strmaincode, PrjConst.SaltKey)

                Dim strSplit() As String = Split(strmaincode, PrjConst.reclimit, -1, CompareMethod.Text)
                strmaincode = strSplit(0)
            End If

            If Status = PrjConst.LDEditstatus Or Status = PrjConst.LDAddStatus Then
                If intclientcode = "" Then
                    ' Closes the existing quoted value and adds a firm filter, doubling quotes and
                    ' turning commas into quoted list items; for example EditValue "F1,F2" appends
                    ' "' and uptoscbrokercode='F1','F2'".
                    strmaincode = strmaincode & "' and uptoscbrokercode='" + String.Format("{0}'", chkCmbFirm.EditValue.ToString().Replace("'", "''").Replace(",", "','"))
                Else
                    strmaincode = strmaincode & "' and uptoscbrokercode='" + String.Format("{0}'", intclientcode.ToString().Replace("'", "''").Replace(",", "','"))
                End If
            End If

            ' Rebuilds the encrypted form after the firm filter was added: the query text, the
            ' separator and a fresh id, then encrypts it again.
            If PrjConst.Firm_Number = PrjConst.CCMDecPwd Then

                Dim idBytes(3) As Byte
                Using rng As New System.Security.Cryptography.RNGCryptoServiceProvider()
                    rng.GetBytes(idBytes)
                End Using
                ' Keeps the top 24 bits of four random bytes and divides by 2^24, giving a
                ' fraction from 0 up to below 1; for example a UInt32 of 2147483648 shifts to
                ' 8388608 and stores "0.5".
                PrjConst.gblIDNO = CStr(CSng((BitConverter.ToUInt32(idBytes, 0) >> 8) / 16777216.0))
                strmaincode = strmaincode + PrjConst.reclimit + PrjConst.gblIDNO
                Logger.WriteLog(LogCategory.QueryLog, "Decrypted Main Client code:" + strmaincode)
                strmaincode = CommonCryptoEngine.EncryptSql(strmaincode, "ENCRYPTION_SALT_PLACEHOLDER")
                Logger.WriteLog(LogCategory.QueryLog, "Encrypted Main Client code:" + strmaincode)
            End If
            dtdpid = GetDtbySplit(strmaincode, PrjConst.DecGblCC, PrjConst.ZENSATRODecPwd, PrjConst.gblConnection(0), strTablemaincode, PrjConst.Firm_Number)


            With leMainClientCode

                .Properties.DataSource = dtdpid
                .Properties.DisplayMember = "MainClientCode"
                .Properties.ValueMember = "MainClientCode"
                .Properties.SearchMode = DevExpress.XtraEditors.Controls.SearchMode.AutoComplete
                ' The text box is hidden, so a code is chosen from the list, with AutoComplete
                ' matching typed keys.
                .Properties.TextEditStyle = TextEditStyles.HideTextEditor
                .Properties.ShowPopupShadow = False


            End With
        Catch ex As Exception
            ErrorLog(ex, Me)
        End Try
    End Sub

    Private Sub ShowAllRecord()
        Try

            Dim strmaincode As String = ""
            Dim strTablemaincode As String = ""

            ' Mode 6 with an empty code fills grConAllData with the full record list;
            ' NavDtridParam uses the same mode with one code.
            strmaincode = objclsldmasterdetails.getLDDirectclientmaster(PrjConst.Client_Code, 6, "", "", PrjConst.Firm_Number)

            grConAllData.DataSource = GetDtbySplit(strmaincode, PrjConst.DecGblCC, PrjConst.ZENSATRODecPwd, PrjConst.gblConnection(0), strTablemaincode, PrjConst.Firm_Number)


        Catch ex As Exception
            ErrorLog(ex, Me)
        End Try
    End Sub
    Private Sub NavDtridParam(ByVal thiscode As String)
        Try

            Dim strDtClientname As String = ""
            Dim strTableClientname As String = ""

            strDtClientname = objclsldmasterdetails.getLDDirectclientmaster(PrjConst.Client_Code, 6, thiscode, "", PrjConst.Firm_Number)


            Dim dtClientname As New DataTable
            dtClientname = GetDtbySplit(strDtClientname, PrjConst.DecGblCC, PrjConst.ZENSATRODecPwd, PrjConst.gblConnection(0), strTableClientname, PrjConst.Firm_Number)
            ' When no record matches, the edit fields and intclientcode keep their previous
            ' values.
            If dtClientname.Rows.Count > 0 Then
                intclientcode = dtClientname.Rows(0)("FirmNumber").ToString()

                cTxtClientCode.Text = dtClientname.Rows(0)("DirectclientCode").ToString()

                cTxtClientName.Text = dtClientname.Rows(0)("Name").ToString()

                cTxtDpCode.Text = dtClientname.Rows(0)("DpId").ToString()

                ledpid1.Text = dtClientname.Rows(0)("Dpid1").ToString()

                leMainClientCode.Text = dtClientname.Rows(0)("Maincode").ToString()
                ' Passes the record's firm number as the second argument, so the linked-firm query
                ' is narrowed by it.
                LoadFirmConfiguration(cTxtClientCode.Text, intclientcode)

            End If

        Catch ex As Exception
            ErrorLog(ex, Me)
        End Try


    End Sub
    Private Sub cTxtClientName_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles cTxtClientName.KeyPress

        Try


            Dim Vc As New clsValidate.CustomValidationRule
            ' Validates the current text plus a trailing space against the "ClientName" rule.
            Dim result As Boolean = Vc.Validate(sender, e.KeyChar, sender.Text.ToString & " ", "ClientName", False)

            If Not result Then
                ' Replacing the key with ChrW(0) stops the rejected character from reaching the
                ' text box.
                e.KeyChar = ChrW(0)
            End If

        Catch ex As Exception
            ErrorLog(ex, Nothing)
        End Try
    End Sub


End Class
