' Fills the KRA details user control on the client master form with two stored records for the
' client in mnpcommonclientnumber. LoadKRADetails builds a SQL query from StringTable fragments,
' reads it through gObjGenF.FillDataTable into the form field loGenbsDt, and copies columns of the
' first row into the ckpoa-named controls of loUsrKRADetails. It then repeats the same steps with
' a second query for the ckgur-named controls and leCKYCGender. Both reads share loGenbsDt,
' lsError and, when sensitive-data encryption is on, gbls.EncRnd. Errors returned by the data call
' are shown without stopping the method, while an exception ends it with a message box.
Imports DevExpress.XtraEditors
Imports DevExpress.XtraBars
Imports DevExpress.XtraEditors.Controls
Imports CCMService
Imports CCMService.Common
Imports DevExpress.XtraReports.UI
Imports DevExpress.XtraEditors.Repository
Imports System.Drawing.Printing
Imports DevExpress.XtraSpreadsheet.Commands
Imports ZENSATRO_Forms.Reports.Report
Imports System.Net.Mail
Imports DevExpress.XtraRichEdit.API.Native
Partial Public Class FrmClientMaster_New
    Inherits DevExpress.XtraEditors.XtraForm
    Implements IMenuDetails

#Region "User Defined Functions"

''' <summary>
''' The two reads run one after the other and do not depend on each other. An empty or Nothing
''' result only skips that block's control updates, so the controls keep their earlier values. An
''' exception skips everything after the line that threw.
''' </summary>
Private Sub LoadKRADetails()
        Dim returnValue As Integer = 0
        Dim sqlQuery As String = ""
        ' lsError is passed to each FillDataTable call and checked for a non-empty message
        ' afterwards. It is cleared after the first message is shown so that the second check does
        ' not repeat it.
        Dim lsError As String = ""
        Try
            ' The query text is the fragments joined in call order. Inserting, removing or moving
            ' a GetString call changes the statement sent to the server.
            sqlQuery = String.Empty
            sqlQuery = sqlQuery + StringTable.GetString(2071444)
            sqlQuery = sqlQuery + StringTable.GetString(2071539)
            sqlQuery = sqlQuery + StringTable.GetString(2071799)
            sqlQuery = sqlQuery + StringTable.GetString(2072005)
            sqlQuery = sqlQuery + StringTable.GetString(2072361)
            sqlQuery = sqlQuery + StringTable.GetString(2072665)
            sqlQuery = sqlQuery + StringTable.GetString(2014779)
            sqlQuery = sqlQuery + StringTable.GetString(2072847)
            sqlQuery = sqlQuery + StringTable.GetString(2015046)
            sqlQuery = sqlQuery + StringTable.GetString(2072950)
            sqlQuery = sqlQuery + StringTable.GetString(2073049)
            sqlQuery = sqlQuery + StringTable.GetString(2073481)
            sqlQuery = sqlQuery + StringTable.GetString(2015895)
            sqlQuery = sqlQuery + StringTable.GetString(2073663)
            sqlQuery = sqlQuery + StringTable.GetString(2073764)
            sqlQuery = sqlQuery + StringTable.GetString(2074154)
            sqlQuery = sqlQuery + StringTable.GetString(2074259)
            sqlQuery = sqlQuery + StringTable.GetString(2074657)
            sqlQuery = sqlQuery + StringTable.GetString(2074744)
            sqlQuery = sqlQuery + StringTable.GetString(2074974)
            sqlQuery = sqlQuery + StringTable.GetString(2075280)
            sqlQuery = sqlQuery + StringTable.GetString(2075458)
            sqlQuery = sqlQuery + StringTable.GetString(2075600)
            sqlQuery = sqlQuery + StringTable.GetString(2075974)
            sqlQuery = sqlQuery + StringTable.GetString(2076144)
            sqlQuery = sqlQuery + StringTable.GetString(2076320)
            sqlQuery = sqlQuery + StringTable.GetString(2076496)
            sqlQuery = sqlQuery + StringTable.GetString(2076666)
            sqlQuery = sqlQuery + StringTable.GetString(2076818)
            ' The client number is turned into text, and each single quote is doubled before it is
            ' placed between fragments 2076901 and 5403. This follows the SQL convention for a
            ' quote inside a quoted literal: for example, O'N becomes O''N.
            sqlQuery = sqlQuery + StringTable.GetString(2076901) + Replace(CStr(mnpcommonclientnumber), "'", "''") + StringTable.GetString(5403)
            ' When the flag equals 1, a new Rnd value is stored in gbls.EncRnd and appended after
            ' fragment 38018. The query is then logged and passed to
            ' CommonCryptoEngine.EncryptSql. Because the log call comes before encryption, the log
            ' holds the readable text.
            If gbls.AllowSensitiveDataEncryption = 1 Then
                ' Rnd returns a Single in the range [0, 1), and the + operator turns it into text
                ' when it is appended. gbls.EncRnd is global and is overwritten on every query, so
                ' later readers see only the latest value.
                gbls.EncRnd = Rnd()
                sqlQuery = sqlQuery + StringTable.GetString(38018) + gbls.EncRnd
                Logger.WriteLog(LogCategory.BACKEND, StringTable.GetString(38023) + sqlQuery)
                sqlQuery = CommonCryptoEngine.EncryptSql(sqlQuery, StringTable.GetString(38056))
            End If
            ' The server, financial year, first connection parameter and encryption flag are
            ' forwarded unchanged. The result replaces whatever loGenbsDt held before, so both
            ' reads in this method share that one field.
            loGenbsDt = gObjGenF.FillDataTable(sqlQuery, gLoggedServer, gblFinYear, gblConnParams(0), lsError, gbls.AllowSensitiveDataEncryption)
            ' A reported error is shown but does not end the method. The Nothing and row-count
            ' checks below decide whether any control is touched.
            If Not String.IsNullOrEmpty(lsError) Then
                XtraMessageBox.Show(lsError)
                lsError = ""
            End If
            If loGenbsDt IsNot Nothing Then
                ' Only row 0 is used, and extra rows are ignored. ToString on a DBNull value gives
                ' an empty string, so null columns become empty text without a separate check.
                If loGenbsDt.Rows.Count > 0 Then
                    ' Most lookup editors take EditValue and Text from two different columns of
                    ' the row, set in that order. The father/spouse prefix, prefix and id-proof
                    ' editors take both from the same column, so the stored value also serves as
                    ' the shown text.
                    loUsrKRADetails.leckpoakraAcHolderTypeFlag.EditValue = loGenbsDt.Rows(0)(StringTable.GetString(2025812)).ToString.Trim
                    loUsrKRADetails.leckpoakraAcHolderTypeFlag.Text = loGenbsDt.Rows(0)(StringTable.GetString(2025847)).ToString.Trim
                    loUsrKRADetails.leckpoaAcHolderType.EditValue = loGenbsDt.Rows(0)(StringTable.GetString(2025890)).ToString.Trim
                    loUsrKRADetails.leckpoaAcHolderType.Text = loGenbsDt.Rows(0)(StringTable.GetString(1492495)).ToString.Trim
                    loUsrKRADetails.leckpoaAcTypeCentralKyc.EditValue = loGenbsDt.Rows(0)(StringTable.GetString(1374621)).ToString.Trim
                    loUsrKRADetails.leckpoaAcTypeCentralKyc.Text = loGenbsDt.Rows(0)(StringTable.GetString(2025917)).ToString.Trim
                    loUsrKRADetails.leckpoaFatherSpouseFlag.EditValue = loGenbsDt.Rows(0)(StringTable.GetString(1394703)).ToString.Trim
                    loUsrKRADetails.leckpoaFatherSpouseFlag.Text = loGenbsDt.Rows(0)(StringTable.GetString(2025950)).ToString.Trim
                    loUsrKRADetails.leckpoaFatherSpousePrefix.EditValue = loGenbsDt.Rows(0)(StringTable.GetString(2025993)).ToString.Trim
                    loUsrKRADetails.leckpoaFatherSpousePrefix.Text = loGenbsDt.Rows(0)(StringTable.GetString(2025993)).ToString.Trim
                    loUsrKRADetails.leckpoaCountryofIncorporation.EditValue = loGenbsDt.Rows(0)(StringTable.GetString(2026036)).ToString.Trim
                    loUsrKRADetails.leckpoaCountryofIncorporation.Text = loGenbsDt.Rows(0)(StringTable.GetString(2026071)).ToString.Trim
                    loUsrKRADetails.leckpoaCountryofResidence.EditValue = loGenbsDt.Rows(0)(StringTable.GetString(2026114)).ToString.Trim
                    loUsrKRADetails.leckpoaCountryofResidence.Text = loGenbsDt.Rows(0)(StringTable.GetString(2026157)).ToString.Trim
                    loUsrKRADetails.leckpoaIdentificationType.EditValue = loGenbsDt.Rows(0)(StringTable.GetString(2026192)).ToString.Trim
                    loUsrKRADetails.leckpoaIdentificationType.Text = loGenbsDt.Rows(0)(StringTable.GetString(2026231)).ToString.Trim
                    ' Plain text boxes such as the tax id number receive only Text, taken from one
                    ' column.
                    loUsrKRADetails.ctxtckpoaTaxIdNumber.Text = loGenbsDt.Rows(0)(StringTable.GetString(2026278)).ToString.Trim
                    loUsrKRADetails.leckpoaTINIssuingCountry.EditValue = loGenbsDt.Rows(0)(StringTable.GetString(2026319)).ToString.Trim
                    loUsrKRADetails.leckpoaTINIssuingCountry.Text = loGenbsDt.Rows(0)(StringTable.GetString(2026356)).ToString.Trim
                    loUsrKRADetails.leckpoaPermanentAddressType.EditValue = loGenbsDt.Rows(0)(StringTable.GetString(2026401)).ToString.Trim
                    loUsrKRADetails.leckpoaPermanentAddressType.Text = loGenbsDt.Rows(0)(StringTable.GetString(2026442)).ToString.Trim
                    loUsrKRADetails.leckpoaCorrAddressType.EditValue = loGenbsDt.Rows(0)(StringTable.GetString(2026491)).ToString.Trim
                    loUsrKRADetails.leckpoaCorrAddressType.Text = loGenbsDt.Rows(0)(StringTable.GetString(2026536)).ToString.Trim
                    loUsrKRADetails.leckpoaRiskCategory.EditValue = loGenbsDt.Rows(0)(StringTable.GetString(2026589)).ToString.Trim
                    loUsrKRADetails.leckpoaRiskCategory.Text = loGenbsDt.Rows(0)(StringTable.GetString(2026616)).ToString.Trim
                    loUsrKRADetails.ctxtckpoaIPVBranch.Text = loGenbsDt.Rows(0)(StringTable.GetString(2026651)).ToString.Trim
                    loUsrKRADetails.ctxtckpoaIPVEMPCode.Text = loGenbsDt.Rows(0)(StringTable.GetString(2026672)).ToString.Trim
                    ' The declaration date is the one column tested for DBNull, because DateTime
                    ' cannot take an empty string. A null date blanks the editor's text. Otherwise
                    ' the value is assigned through an implicit conversion, and a non-date value
                    ' would throw and land in the Catch.
                    If IsDBNull(loGenbsDt.Rows(0)(StringTable.GetString(2026695))) Then
                        loUsrKRADetails.ddpckpoakycDeclarationDate.Text = ""
                    Else
                        loUsrKRADetails.ddpckpoakycDeclarationDate.DateTime = loGenbsDt.Rows(0)(StringTable.GetString(2026695))
                    End If
                    ' The remaining fields follow the same pattern, and the mother's and father's
                    ' names go to plain text boxes.
                    loUsrKRADetails.ctxtckpoaDeclarationplace.Text = loGenbsDt.Rows(0)(StringTable.GetString(2026728)).ToString.Trim
                    loUsrKRADetails.ctxtckpoaGenmothername.Text = loGenbsDt.Rows(0)(StringTable.GetString(2006157)).ToString.Trim
                    loUsrKRADetails.ctxtckpoakrafathername.Text = loGenbsDt.Rows(0)(StringTable.GetString(2046413)).ToString.Trim
                    loUsrKRADetails.leckpoaprefix.EditValue = loGenbsDt.Rows(0)(StringTable.GetString(1382583)).ToString.Trim
                    loUsrKRADetails.leckpoaprefix.Text = loGenbsDt.Rows(0)(StringTable.GetString(1382583)).ToString.Trim
                    loUsrKRADetails.lepoackycidproof.EditValue = loGenbsDt.Rows(0)(StringTable.GetString(2026778)).ToString.Trim
                    loUsrKRADetails.lepoackycidproof.Text = loGenbsDt.Rows(0)(StringTable.GetString(2026778)).ToString.Trim
                End If
                ' The table is disposed once its values are copied. loGenbsDt still points at the
                ' disposed table until the second FillDataTable call assigns a new one.
                loGenbsDt.Dispose()
            End If
            ' The second query shares its first three fragments and the run from 2072665 to
            ' 2074259 with the first query, and it uses its own fragments around them. A change to
            ' a shared fragment therefore alters both reads.
            sqlQuery = String.Empty
            sqlQuery = sqlQuery + StringTable.GetString(2071444)
            sqlQuery = sqlQuery + StringTable.GetString(2071539)
            sqlQuery = sqlQuery + StringTable.GetString(2071799)
            sqlQuery = sqlQuery + StringTable.GetString(2077004)
            sqlQuery = sqlQuery + StringTable.GetString(2077089)
            sqlQuery = sqlQuery + StringTable.GetString(2077377)
            sqlQuery = sqlQuery + StringTable.GetString(2077472)
            sqlQuery = sqlQuery + StringTable.GetString(2072665)
            sqlQuery = sqlQuery + StringTable.GetString(2014779)
            sqlQuery = sqlQuery + StringTable.GetString(2072847)
            sqlQuery = sqlQuery + StringTable.GetString(2015046)
            sqlQuery = sqlQuery + StringTable.GetString(2072950)
            sqlQuery = sqlQuery + StringTable.GetString(2073049)
            sqlQuery = sqlQuery + StringTable.GetString(2073481)
            sqlQuery = sqlQuery + StringTable.GetString(2015895)
            sqlQuery = sqlQuery + StringTable.GetString(2073663)
            sqlQuery = sqlQuery + StringTable.GetString(2073764)
            sqlQuery = sqlQuery + StringTable.GetString(2074154)
            sqlQuery = sqlQuery + StringTable.GetString(2074259)
            sqlQuery = sqlQuery + StringTable.GetString(2077698)
            sqlQuery = sqlQuery + StringTable.GetString(2077996)
            sqlQuery = sqlQuery + StringTable.GetString(2078220)
            sqlQuery = sqlQuery + StringTable.GetString(2078396)
            sqlQuery = sqlQuery + StringTable.GetString(2078620)
            sqlQuery = sqlQuery + StringTable.GetString(2078792)
            sqlQuery = sqlQuery + StringTable.GetString(2078970)
            sqlQuery = sqlQuery + StringTable.GetString(2079178)
            sqlQuery = sqlQuery + StringTable.GetString(2079346)
            sqlQuery = sqlQuery + StringTable.GetString(2079520)
            sqlQuery = sqlQuery + StringTable.GetString(2079694)
            sqlQuery = sqlQuery + StringTable.GetString(2076666)
            sqlQuery = sqlQuery + StringTable.GetString(2079862)
            ' The filter is identical to the first query's, so both reads are keyed by the same
            ' client number with the same quote doubling.
            sqlQuery = sqlQuery + StringTable.GetString(2076901) + Replace(CStr(mnpcommonclientnumber), "'", "''") + StringTable.GetString(5403)
            ' The encryption branch repeats the first block's steps, drawing a new Rnd value that
            ' replaces the first query's gbls.EncRnd.
            If gbls.AllowSensitiveDataEncryption = 1 Then
                gbls.EncRnd = Rnd()
                sqlQuery = sqlQuery + StringTable.GetString(38018) + gbls.EncRnd
                Logger.WriteLog(LogCategory.BACKEND, StringTable.GetString(38023) + sqlQuery)
                sqlQuery = CommonCryptoEngine.EncryptSql(sqlQuery, StringTable.GetString(38056))
            End If
            ' The second result overwrites loGenbsDt. The first table was already disposed, or the
            ' field was Nothing if the first read returned nothing.
            loGenbsDt = gObjGenF.FillDataTable(sqlQuery, gLoggedServer, gblFinYear, gblConnParams(0), lsError, gbls.AllowSensitiveDataEncryption)
            If Not String.IsNullOrEmpty(lsError) Then
                XtraMessageBox.Show(lsError)
            End If
            If loGenbsDt IsNot Nothing Then
                If loGenbsDt.Rows.Count > 0 Then
                    ' The ckgur controls are filled from the same column names used for the ckpoa
                    ' controls. The second query must therefore return columns with those names,
                    ' or the row indexer throws and the Catch takes over.
                    loUsrKRADetails.leckgurkraAcHolderTypeFlag.EditValue = loGenbsDt.Rows(0)(StringTable.GetString(2025812)).ToString.Trim
                    loUsrKRADetails.leckgurkraAcHolderTypeFlag.Text = loGenbsDt.Rows(0)(StringTable.GetString(2025847)).ToString.Trim
                    loUsrKRADetails.leckgurAcHolderType.EditValue = loGenbsDt.Rows(0)(StringTable.GetString(2025890)).ToString.Trim
                    loUsrKRADetails.leckgurAcHolderType.Text = loGenbsDt.Rows(0)(StringTable.GetString(1492495)).ToString.Trim
                    loUsrKRADetails.leckgurAcTypeCentralKyc.EditValue = loGenbsDt.Rows(0)(StringTable.GetString(1374621)).ToString.Trim
                    loUsrKRADetails.leckgurAcTypeCentralKyc.Text = loGenbsDt.Rows(0)(StringTable.GetString(2025917)).ToString.Trim
                    loUsrKRADetails.leckgurFatherSpouseFlag.EditValue = loGenbsDt.Rows(0)(StringTable.GetString(1394703)).ToString.Trim
                    loUsrKRADetails.leckgurFatherSpouseFlag.Text = loGenbsDt.Rows(0)(StringTable.GetString(2025950)).ToString.Trim
                    loUsrKRADetails.leckgurFatherSpousePrefix.EditValue = loGenbsDt.Rows(0)(StringTable.GetString(2025993)).ToString.Trim
                    loUsrKRADetails.leckgurFatherSpousePrefix.Text = loGenbsDt.Rows(0)(StringTable.GetString(2025993)).ToString.Trim
                    loUsrKRADetails.leckgurCountryofIncorporation.EditValue = loGenbsDt.Rows(0)(StringTable.GetString(2026036)).ToString.Trim
                    loUsrKRADetails.leckgurCountryofIncorporation.Text = loGenbsDt.Rows(0)(StringTable.GetString(2026071)).ToString.Trim
                    loUsrKRADetails.leckgurCountryofResidence.EditValue = loGenbsDt.Rows(0)(StringTable.GetString(2026114)).ToString.Trim
                    loUsrKRADetails.leckgurCountryofResidence.Text = loGenbsDt.Rows(0)(StringTable.GetString(2026157)).ToString.Trim
                    loUsrKRADetails.leckgurIdentificationType.EditValue = loGenbsDt.Rows(0)(StringTable.GetString(2026192)).ToString.Trim
                    loUsrKRADetails.leckgurIdentificationType.Text = loGenbsDt.Rows(0)(StringTable.GetString(2026231)).ToString.Trim
                    loUsrKRADetails.ctxtckgurTaxIdNumber.Text = loGenbsDt.Rows(0)(StringTable.GetString(2026278)).ToString.Trim
                    loUsrKRADetails.leckgurTINIssuingCountry.EditValue = loGenbsDt.Rows(0)(StringTable.GetString(2026319)).ToString.Trim
                    loUsrKRADetails.leckgurTINIssuingCountry.Text = loGenbsDt.Rows(0)(StringTable.GetString(2026356)).ToString.Trim
                    loUsrKRADetails.leckgurPermanentAddressType.EditValue = loGenbsDt.Rows(0)(StringTable.GetString(2026401)).ToString.Trim
                    loUsrKRADetails.leckgurPermanentAddressType.Text = loGenbsDt.Rows(0)(StringTable.GetString(2026442)).ToString.Trim
                    loUsrKRADetails.leckgurCorrAddressType.EditValue = loGenbsDt.Rows(0)(StringTable.GetString(2026491)).ToString.Trim
                    loUsrKRADetails.leckgurCorrAddressType.Text = loGenbsDt.Rows(0)(StringTable.GetString(2026536)).ToString.Trim
                    loUsrKRADetails.leckgurRiskCategory.EditValue = loGenbsDt.Rows(0)(StringTable.GetString(2026589)).ToString.Trim
                    loUsrKRADetails.leckgurRiskCategory.Text = loGenbsDt.Rows(0)(StringTable.GetString(2026616)).ToString.Trim
                    loUsrKRADetails.ctxtckgurIPVBranch.Text = loGenbsDt.Rows(0)(StringTable.GetString(2026651)).ToString.Trim
                    loUsrKRADetails.ctxtckgurIPVEMPCode.Text = loGenbsDt.Rows(0)(StringTable.GetString(2026672)).ToString.Trim
                    ' The same DBNull test guards the second declaration date, with the same
                    ' conversion behaviour as the first block.
                    If IsDBNull(loGenbsDt.Rows(0)(StringTable.GetString(2026695))) Then
                        loUsrKRADetails.ddpckgurkycDeclarationDate.Text = ""
                    Else
                        loUsrKRADetails.ddpckgurkycDeclarationDate.DateTime = loGenbsDt.Rows(0)(StringTable.GetString(2026695))
                    End If
                    loUsrKRADetails.ctxtckgurDeclarationplace.Text = loGenbsDt.Rows(0)(StringTable.GetString(2026728)).ToString.Trim
                    loUsrKRADetails.ctxtckgurGenmothername.Text = loGenbsDt.Rows(0)(StringTable.GetString(2006157)).ToString.Trim
                    loUsrKRADetails.ctxtckgurkrafathername.Text = loGenbsDt.Rows(0)(StringTable.GetString(2046413)).ToString.Trim
                    loUsrKRADetails.leckgurprefix.EditValue = loGenbsDt.Rows(0)(StringTable.GetString(1382583)).ToString.Trim
                    loUsrKRADetails.leckgurprefix.Text = loGenbsDt.Rows(0)(StringTable.GetString(1382583)).ToString.Trim
                    loUsrKRADetails.legurckycidproof.EditValue = loGenbsDt.Rows(0)(StringTable.GetString(2026778)).ToString.Trim
                    loUsrKRADetails.legurckycidproof.Text = loGenbsDt.Rows(0)(StringTable.GetString(2026778)).ToString.Trim

                    ' The gender editor is filled only from the second result and only when it has
                    ' a row. Because this line comes last, a missing column here still leaves
                    ' every ckgur control already set.
                    loUsrKRADetails.leCKYCGender.EditValue = loGenbsDt.Rows(0)(StringTable.GetString(1445570)).ToString.Trim
                End If
                ' The second table is disposed in the same way, and the field keeps the disposed
                ' reference after the method returns.
                loGenbsDt.Dispose()
            End If
        Catch ex As Exception
            ' Any exception, such as a missing column or a failed date conversion, is shown by its
            ' message only. Controls assigned before the failing line keep their new values, and
            ' nothing after it runs.
            XtraMessageBox.Show(ex.Message)
        End Try
    End Sub

#End Region

End Class
