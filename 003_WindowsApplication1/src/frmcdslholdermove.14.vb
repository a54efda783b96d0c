' Loads the saved KYC detail records for the owner code in ccomclno into the loUsrKRADetails
' editor. It runs one query against epoaKraMast to fill the lepoa/leckpoa/ctxtckpoa controls, then
' one against engurKraMast to fill the leckgur/ctxtckgur controls. Both queries are built the same
' way: mbmodifyrecord decides whether rows with kraType 'FVDA' are left out, and when gstrSqlMode
' is "Y" the text is salted, logged and encrypted before objodbcConn.funGetAnyDataSet runs it.
' Each result lands in the dsview field, and only its first row is copied into the controls.
' Option Compare Text makes string comparisons with = in this file ignore case, so a gstrSqlMode
' of "y" also takes the encrypted path.
Option Compare Text

Imports System.Data.OleDb
Imports DevExpress.Utils
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.DataAccess.Sql
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Views.Base
Imports System.Drawing.Drawing2D
Imports DevExpress.XtraSpreadsheet
Imports DevExpress.XtraPrinting
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraCharts
Imports System.Security.Cryptography
Imports Oracle.ManagedDataAccess.Client
Imports itextsharp.text
Imports itextsharp.text.pdf
Imports itextsharp.text.html
Imports WindowsApplication1.CDSLsearch
Imports System.Text.Json
Imports System.Security.Principal
Imports System.Data.SqlClient
Imports System.Net.Mail
Imports CCMService.Common
Partial Public Class frmcdslholdermove
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' The two lookups run strictly one after the other and share strsql and dsview, so the second
    ''' must not start until the first block has finished reading dsview. Neither block clears its
    ''' controls when its query returns Nothing or no rows, so those controls keep whatever they
    ''' showed before the call.
    ''' </summary>
    Private Sub fillkycdetails()
        Dim lnpos As Integer = 0

        Dim strsql As String = ""
        Dim strerror As String = ""

        ' Any exception ends the method and shows its message. Controls filled before the failure keep
        ' their new values. A failure in the power-of-attorney block also skips the guardian
        ' block.
        Try
            ' When mbmodifyrecord is False, the join also requires kraType!='FVDA', so an owner
            ' whose only epoaKraMast rows carry that type gets no rows. When it is True, every
            ' joined row qualifies. The != operator is passed to the database as written.
            If mbmodifyrecord = False Then

                strsql = ""

                strsql &= "SELECT lepoakraAcHolderTypeFlag,lepoakraAcHolderType,lepoaAcTypeCentralKyc," &
                    "lepoaFatherSpouseFlag,lepoaFatherSpousePrefix,lepoaFatherSpouse,lepoaSpouseMiddleName,lepoaSpouseLastName,lepoaCountryofIncorporation,"
                strsql &= "lepoaCountryofResidence,lepoaIdentificationType,leckpoaTaxIdNumber,lepoaTINIssuingCountry,lepoaPermanentAddressType,lepoaCorrAddressType," &
                     "lepoaRiskCategory,leckpoaIPVBranch,leckpoaIPVEMPCode,ddlepoakycDeclarationDate," &
                      "leckpoakDeclarationplace,lefpoakraFatherSpouseFlag,ctxtckpoaGenmatherName,ctxtckpoakrafathername,lepoaprefix,lepoackycidproof FROM epoaKraMast,ldcowner WHERE ldcowner.lnowncode =epoaKraMast.lnowncode and kraType!='FVDA'"
                ' Doubling each single quote keeps ccomclno inside the string literal; an owner
                ' code of AB'1 becomes 'AB''1' in the WHERE clause. The modify branch below ends
                ' with the same clause.
                strsql &= " and ldcowner.lnowncode ='" & Replace(ccomclno, "'", "''") & "'"

            Else

                strsql = ""

                strsql &= "SELECT lepoakraAcHolderTypeFlag,lepoakraAcHolderType,lepoaAcTypeCentralKyc," &
                    "lepoaFatherSpouseFlag,lepoaFatherSpousePrefix,lepoaFatherSpouse,lepoaSpouseMiddleName,lepoaSpouseLastName,lepoaCountryofIncorporation,"
                strsql &= "lepoaCountryofResidence,lepoaIdentificationType,leckpoaTaxIdNumber,lepoaTINIssuingCountry,lepoaPermanentAddressType,lepoaCorrAddressType," &
                     "lepoaRiskCategory,leckpoaIPVBranch,leckpoaIPVEMPCode,ddlepoakycDeclarationDate," &
                      "leckpoakDeclarationplace,lefpoakraFatherSpouseFlag,ctxtckpoaGenmatherName,ctxtckpoakrafathername,lepoaprefix,lepoackycidproof FROM epoaKraMast,ldcowner WHERE ldcowner.lnowncode =epoaKraMast.lnowncode"
                strsql &= " and ldcowner.lnowncode ='" & Replace(ccomclno, "'", "''") & "'"

            End If

            ' The plain query is logged before encryption and the ciphertext after it, so the
            ' debug log holds both forms of each query sent in this mode.
            If gstrSqlMode = "Y" Then
                ' Rnd() returns a Single from 0 up to but not including 1, so the query ends with
                ' a suffix such as #0.7055475. The value is kept outside this method in
                ' gstrSqlRandom.
                gstrSqlRandom = CStr(Rnd())
                strsql = strsql & "#" & gstrSqlRandom
                Logger.WriteLog(LogCategory.Debug, "SQL : " & strsql)
                strsql = CommonCryptoEngine.EncryptSql(strsql, "<sql-encryption-key>")
                Logger.WriteLog(LogCategory.Debug, "Encrypted SQL : " & strsql)
            End If

            ' Because VB names ignore case, the strError argument is the local declared above as
            ' strerror. The key, IV and mode are passed whether or not the query was encrypted,
            ' together with the first entry of gstrDbConnection.
            dsview = objodbcConn.funGetAnyDataSet(strsql, mstrPk, mstrIV, gstrDbConnection(0), strError, gstrSqlMode)

            ' A Nothing result or an empty table skips the copy and leaves the epoa controls as
            ' they were. When several rows match, only Rows(0) is read.
            If dsview IsNot Nothing Then
                If dsview.Rows.Count > 0 Then
                    ' Every string column goes through ToString.Trim, so a DBNull value becomes an
                    ' empty string and padding such as "I  " becomes "I". Lookup controls receive
                    ' the value first in EditValue and then in Text.
                    loUsrKRADetails.leckpoakraAcHolderTypeFlag.EditValue = dsview.Rows(0).Item("lepoakraAcHolderTypeFlag").ToString.Trim
                    loUsrKRADetails.leckpoakraAcHolderTypeFlag.Text = dsview.Rows(0).Item("lepoakraAcHolderTypeFlag").ToString.Trim
                    loUsrKRADetails.leckpoaAcHolderType.EditValue = dsview.Rows(0).Item("lepoakraAcHolderType").ToString.Trim
                    loUsrKRADetails.leckpoaAcHolderType.Text = dsview.Rows(0).Item("lepoakraAcHolderType").ToString.Trim
                    loUsrKRADetails.leckpoaAcTypeCentralKyc.EditValue = dsview.Rows(0).Item("lepoaAcTypeCentralKyc").ToString.Trim
                    loUsrKRADetails.leckpoaAcTypeCentralKyc.Text = dsview.Rows(0).Item("lepoaAcTypeCentralKyc").ToString.Trim
                    ' The father/spouse flag control reads lefpoakraFatherSpouseFlag, not the
                    ' lepoaFatherSpouseFlag column that the query also returns.
                    loUsrKRADetails.leckpoaFatherSpouseFlag.EditValue = dsview.Rows(0).Item("lefpoakraFatherSpouseFlag").ToString.Trim
                    loUsrKRADetails.leckpoaFatherSpouseFlag.Text = dsview.Rows(0).Item("lefpoakraFatherSpouseFlag").ToString.Trim

                    loUsrKRADetails.leckpoaFatherSpousePrefix.EditValue = dsview.Rows(0).Item("lepoaFatherSpousePrefix").ToString.Trim
                    loUsrKRADetails.leckpoaFatherSpousePrefix.Text = dsview.Rows(0).Item("lepoaFatherSpousePrefix").ToString.Trim
                    loUsrKRADetails.leckpoaCountryofIncorporation.EditValue = dsview.Rows(0).Item("lepoaCountryofIncorporation").ToString.Trim
                    loUsrKRADetails.leckpoaCountryofIncorporation.Text = dsview.Rows(0).Item("lepoaCountryofIncorporation").ToString.Trim
                    loUsrKRADetails.leckpoaCountryofResidence.EditValue = dsview.Rows(0).Item("lepoaCountryofResidence").ToString.Trim
                    loUsrKRADetails.leckpoaCountryofResidence.Text = dsview.Rows(0).Item("lepoaCountryofResidence").ToString.Trim
                    loUsrKRADetails.leckpoaIdentificationType.EditValue = dsview.Rows(0).Item("lepoaIdentificationType").ToString.Trim
                    loUsrKRADetails.leckpoaIdentificationType.Text = dsview.Rows(0).Item("lepoaIdentificationType").ToString.Trim
                    ' The ctxt text boxes take only Text, with no EditValue write.
                    loUsrKRADetails.ctxtckpoaTaxIdNumber.Text = dsview.Rows(0).Item("leckpoaTaxIdNumber").ToString.Trim
                    loUsrKRADetails.leckpoaTINIssuingCountry.EditValue = dsview.Rows(0).Item("lepoaTINIssuingCountry").ToString.Trim
                    loUsrKRADetails.leckpoaTINIssuingCountry.Text = dsview.Rows(0).Item("lepoaTINIssuingCountry").ToString.Trim

                    loUsrKRADetails.leckpoaPermanentAddressType.EditValue = dsview.Rows(0).Item("lepoaPermanentAddressType").ToString.Trim
                    loUsrKRADetails.leckpoaPermanentAddressType.Text = dsview.Rows(0).Item("lepoaPermanentAddressType").ToString.Trim
                    loUsrKRADetails.leckpoaCorrAddressType.EditValue = dsview.Rows(0).Item("lepoaCorrAddressType").ToString.Trim
                    loUsrKRADetails.leckpoaCorrAddressType.Text = dsview.Rows(0).Item("lepoaCorrAddressType").ToString.Trim
                    loUsrKRADetails.leckpoaRiskCategory.EditValue = dsview.Rows(0).Item("lepoaRiskCategory").ToString.Trim
                    loUsrKRADetails.leckpoaRiskCategory.Text = dsview.Rows(0).Item("lepoaRiskCategory").ToString.Trim
                    loUsrKRADetails.ctxtckpoaIPVBranch.Text = dsview.Rows(0).Item("leckpoaIPVBranch").ToString.Trim
                    loUsrKRADetails.ctxtckpoaIPVEMPCode.Text = dsview.Rows(0).Item("leckpoaIPVEMPCode").ToString.Trim

                    ' The date column is tested for DBNull first because DateTime cannot hold a
                    ' null. In that case the editor's Text is cleared instead.
                    If IsDBNull(dsview.Rows(0).Item("ddlepoakycDeclarationDate")) Then
                        loUsrKRADetails.ddpckpoakycDeclarationDate.Text = ""
                    Else
                        ' The field comes back as an Object and is converted to DateTime by this
                        ' assignment.
                        loUsrKRADetails.ddpckpoakycDeclarationDate.DateTime = dsview.Rows(0).Item("ddlepoakycDeclarationDate")
                    End If

                    loUsrKRADetails.ctxtckpoaDeclarationplace.Text = dsview.Rows(0).Item("leckpoakDeclarationplace").ToString.Trim
                    ' The mother-name box reads the column spelled ctxtckpoaGenmatherName in the
                    ' SELECT, so the two spellings must stay matched if either changes.
                    loUsrKRADetails.ctxtckpoaGenmothername.Text = dsview.Rows(0).Item("ctxtckpoaGenmatherName").ToString.Trim
                    loUsrKRADetails.ctxtckpoakrafathername.Text = dsview.Rows(0).Item("ctxtckpoakrafathername").ToString.Trim
                    loUsrKRADetails.leckpoaprefix.EditValue = dsview.Rows(0).Item("lepoaprefix").ToString.Trim
                    loUsrKRADetails.leckpoaprefix.Text = dsview.Rows(0).Item("lepoaprefix").ToString.Trim


                    loUsrKRADetails.lepoackycidproof.EditValue = dsview.Rows(0).Item("lepoackycidproof").ToString.Trim
                    loUsrKRADetails.lepoackycidproof.Text = dsview.Rows(0).Item("lepoackycidproof").ToString.Trim


                End If
            End If

            ' The filter choice is the same as in the first block, now against engurKraMast joined
            ' to ldcowner. The column list is the epoa list plus leCKYCGender.
            If mbmodifyrecord = False Then

                strsql = ""

                strsql &= "SELECT lepoakraAcHolderTypeFlag,lepoakraAcHolderType,lepoaAcTypeCentralKyc," &
                    "lepoaFatherSpouseFlag,lepoaFatherSpousePrefix,lepoaFatherSpouse,lepoaSpouseMiddleName,lepoaSpouseLastName,lepoaCountryofIncorporation,"
                strsql &= "lepoaCountryofResidence,lepoaIdentificationType,leckpoaTaxIdNumber,lepoaTINIssuingCountry,lepoaPermanentAddressType,lepoaCorrAddressType," &
                     "lepoaRiskCategory,leckpoaIPVBranch,leckpoaIPVEMPCode,ddlepoakycDeclarationDate," &
                      "leckpoakDeclarationplace,lefpoakraFatherSpouseFlag,ctxtckpoaGenmatherName,ctxtckpoakrafathername,lepoaprefix,lepoackycidproof,leCKYCGender FROM engurKraMast,ldcowner WHERE ldcowner.lnowncode =engurKraMast.lnowncode and kraType!='FVDA'"
                strsql &= " and ldcowner.lnowncode ='" & Replace(ccomclno, "'", "''") & "'"

            Else

                strsql = ""

                strsql &= "SELECT lepoakraAcHolderTypeFlag,lepoakraAcHolderType,lepoaAcTypeCentralKyc," &
                    "lepoaFatherSpouseFlag,lepoaFatherSpousePrefix,lepoaFatherSpouse,lepoaSpouseMiddleName,lepoaSpouseLastName,lepoaCountryofIncorporation,"
                strsql &= "lepoaCountryofResidence,lepoaIdentificationType,leckpoaTaxIdNumber,lepoaTINIssuingCountry,lepoaPermanentAddressType,lepoaCorrAddressType," &
                     "lepoaRiskCategory,leckpoaIPVBranch,leckpoaIPVEMPCode,ddlepoakycDeclarationDate," &
                      "leckpoakDeclarationplace,lefpoakraFatherSpouseFlag,ctxtckpoaGenmatherName,ctxtckpoakrafathername,lepoaprefix,lepoackycidproof,leCKYCGender FROM engurKraMast,ldcowner WHERE ldcowner.lnowncode =engurKraMast.lnowncode"
                strsql &= " and ldcowner.lnowncode ='" & Replace(ccomclno, "'", "''") & "'"

            End If

            ' The salting and encryption are repeated for the second query with a fresh random
            ' suffix, which replaces the value the first block left in gstrSqlRandom.
            If gstrSqlMode = "Y" Then
                gstrSqlRandom = CStr(Rnd())
                strsql = strsql & "#" & gstrSqlRandom
                Logger.WriteLog(LogCategory.Debug, "SQL : " & strsql)
                strsql = CommonCryptoEngine.EncryptSql(strsql, "<sql-encryption-key>")
                Logger.WriteLog(LogCategory.Debug, "Encrypted SQL : " & strsql)
            End If

            ' This call overwrites dsview, so after a normal return dsview holds the engurKraMast
            ' result rather than the epoaKraMast one.
            dsview = objodbcConn.funGetAnyDataSet(strsql, mstrPk, mstrIV, gstrDbConnection(0), strError, gstrSqlMode)

            ' The same guard applies here: with no rows, the gur controls keep their earlier
            ' values.
            If dsview IsNot Nothing Then
                If dsview.Rows.Count > 0 Then
                    ' The gur controls read the same lepoa-named columns as the first block,
                    ' because engurKraMast is queried with an identical column list.
                    loUsrKRADetails.leckgurkraAcHolderTypeFlag.EditValue = dsview.Rows(0).Item("lepoakraAcHolderTypeFlag").ToString.Trim
                    loUsrKRADetails.leckgurkraAcHolderTypeFlag.Text = dsview.Rows(0).Item("lepoakraAcHolderTypeFlag").ToString.Trim
                    loUsrKRADetails.leckgurAcHolderType.EditValue = dsview.Rows(0).Item("lepoakraAcHolderType").ToString.Trim
                    loUsrKRADetails.leckgurAcHolderType.Text = dsview.Rows(0).Item("lepoakraAcHolderType").ToString.Trim
                    loUsrKRADetails.leckgurAcTypeCentralKyc.EditValue = dsview.Rows(0).Item("lepoaAcTypeCentralKyc").ToString.Trim
                    loUsrKRADetails.leckgurAcTypeCentralKyc.Text = dsview.Rows(0).Item("lepoaAcTypeCentralKyc").ToString.Trim
                    loUsrKRADetails.leckgurFatherSpouseFlag.EditValue = dsview.Rows(0).Item("lefpoakraFatherSpouseFlag").ToString.Trim
                    loUsrKRADetails.leckgurFatherSpouseFlag.Text = dsview.Rows(0).Item("lefpoakraFatherSpouseFlag").ToString.Trim

                    loUsrKRADetails.leckgurFatherSpousePrefix.EditValue = dsview.Rows(0).Item("lepoaFatherSpousePrefix").ToString.Trim
                    loUsrKRADetails.leckgurFatherSpousePrefix.Text = dsview.Rows(0).Item("lepoaFatherSpousePrefix").ToString.Trim
                    loUsrKRADetails.leckgurCountryofIncorporation.EditValue = dsview.Rows(0).Item("lepoaCountryofIncorporation").ToString.Trim
                    loUsrKRADetails.leckgurCountryofIncorporation.Text = dsview.Rows(0).Item("lepoaCountryofIncorporation").ToString.Trim
                    loUsrKRADetails.leckgurCountryofResidence.EditValue = dsview.Rows(0).Item("lepoaCountryofResidence").ToString.Trim
                    loUsrKRADetails.leckgurCountryofResidence.Text = dsview.Rows(0).Item("lepoaCountryofResidence").ToString.Trim
                    loUsrKRADetails.leckgurIdentificationType.EditValue = dsview.Rows(0).Item("lepoaIdentificationType").ToString.Trim
                    loUsrKRADetails.leckgurIdentificationType.Text = dsview.Rows(0).Item("lepoaIdentificationType").ToString.Trim
                    loUsrKRADetails.ctxtckgurTaxIdNumber.Text = dsview.Rows(0).Item("leckpoaTaxIdNumber").ToString.Trim
                    loUsrKRADetails.leckgurTINIssuingCountry.EditValue = dsview.Rows(0).Item("lepoaTINIssuingCountry").ToString.Trim
                    loUsrKRADetails.leckgurTINIssuingCountry.Text = dsview.Rows(0).Item("lepoaTINIssuingCountry").ToString.Trim

                    loUsrKRADetails.leckgurPermanentAddressType.EditValue = dsview.Rows(0).Item("lepoaPermanentAddressType").ToString.Trim
                    loUsrKRADetails.leckgurPermanentAddressType.Text = dsview.Rows(0).Item("lepoaPermanentAddressType").ToString.Trim
                    loUsrKRADetails.leckgurCorrAddressType.EditValue = dsview.Rows(0).Item("lepoaCorrAddressType").ToString.Trim
                    loUsrKRADetails.leckgurCorrAddressType.Text = dsview.Rows(0).Item("lepoaCorrAddressType").ToString.Trim
                    loUsrKRADetails.leckgurRiskCategory.EditValue = dsview.Rows(0).Item("lepoaRiskCategory").ToString.Trim
                    loUsrKRADetails.leckgurRiskCategory.Text = dsview.Rows(0).Item("lepoaRiskCategory").ToString.Trim
                    loUsrKRADetails.ctxtckgurIPVBranch.Text = dsview.Rows(0).Item("leckpoaIPVBranch").ToString.Trim
                    loUsrKRADetails.ctxtckgurIPVEMPCode.Text = dsview.Rows(0).Item("leckpoaIPVEMPCode").ToString.Trim


                    ' The declaration date gets the same null handling as in the first block.
                    If IsDBNull(dsview.Rows(0).Item("ddlepoakycDeclarationDate")) Then
                        loUsrKRADetails.ddpckgurkycDeclarationDate.Text = ""
                    Else
                        loUsrKRADetails.ddpckgurkycDeclarationDate.DateTime = dsview.Rows(0).Item("ddlepoakycDeclarationDate")
                    End If

                    loUsrKRADetails.ctxtckgurDeclarationplace.Text = dsview.Rows(0).Item("leckpoakDeclarationplace").ToString.Trim
                    loUsrKRADetails.ctxtckgurGenmothername.Text = dsview.Rows(0).Item("ctxtckpoaGenmatherName").ToString.Trim
                    loUsrKRADetails.ctxtckgurkrafathername.Text = dsview.Rows(0).Item("ctxtckpoakrafathername").ToString.Trim
                    loUsrKRADetails.leckgurprefix.EditValue = dsview.Rows(0).Item("lepoaprefix").ToString.Trim
                    loUsrKRADetails.leckgurprefix.Text = dsview.Rows(0).Item("lepoaprefix").ToString.Trim


                    loUsrKRADetails.legurckycidproof.EditValue = dsview.Rows(0).Item("lepoackycidproof").ToString.Trim
                    loUsrKRADetails.legurckycidproof.Text = dsview.Rows(0).Item("lepoackycidproof").ToString.Trim

                    ' leCKYCGender is the only column that just the second query returns. Only its
                    ' EditValue is set, unlike the paired EditValue and Text writes above.
                    loUsrKRADetails.leCKYCGender.EditValue = dsview.Rows(0).Item("leCKYCGender").ToString.Trim

                End If
            End If

        Catch ex As Exception
            ' The error is logged with the method name before the message box appears. Once the
            ' user closes the box, the method returns normally, so callers cannot tell that
            ' loading stopped early.
            Logger.WriteLog(LogCategory.Debug, "fillkycdetails : " & ex.Message)
            XtraMessageBox.Show(ex.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try


    End Sub
End Class
