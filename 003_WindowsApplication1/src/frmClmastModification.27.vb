' Builds a tilde-delimited text file from the rows of the director grid on lousrOtherDetails2,
' writes it under strControlDirectoryPath and then passes it to FtpFile. GenerateKraDirectorFile
' walks the grid rows and emits 58 fields per row, each ending in "~". It ends the file with a
' line holding a single "~" and derives the file name from dlsubdir. The name suffix is kept in
' the form-level field strfDetailsID, which is set before the write and is what FtpFile receives,
' so the file is always created before the transfer is tried. Any thrown exception or False result
' from a step makes the method return False. Option Compare Text makes this form's string
' comparisons case-insensitive.
Option Compare Text

Imports CCMService.Common
Imports LdSchil

Imports System.Net.Http.Headers
Imports TORVEDOR.BusinessObject
Imports TORVEDOR.Services
Imports System.Net.Http
Imports System.Text
Imports System.IO
Imports DevExpress.XtraReports.UI
Imports DevExpress.XtraPrinting
Imports System.Text.Json.Serialization
Imports System.Web.Script
Imports System.Web.Script.Serialization
Imports System.Xml.Serialization
Imports DevExpress.SpreadsheetSource
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraEditors.Repository

Imports System.Text.Json

Imports TORVEDOR.BusinessObject.DataClass
Imports DevExpress.XtraLayout.Filtering.Templates
Imports CCMService.Entity
Imports DevExpress.Data.Filtering.Helpers
Imports WindowsApplication1.frmClmastModification
Imports System.Security.Claims
Imports DevExpress.CodeParser
Imports DevExpress.XtraGrid.Views.Grid
Imports System.DirectoryServices
Imports CCMService.Entity.Dto
Imports ChilkatDotNet4

Partial Public Class frmClmastModification
    Inherits DevExpress.XtraEditors.XtraForm


    ''' <summary>
    ''' Name suffix of the most recent director file, such as "05~1.1~~". It is set before the file
    ''' is written, so after a failed write or transfer it still holds that attempt's value.
    ''' </summary>
    Dim strfDetailsID As String

    ''' <summary>
    ''' Returns True only when the file was both written by CreateFile and transferred by FtpFile.
    ''' It reads the grid as it stands, so the grid must be filled, and strControlDirectoryPath set,
    ''' before this is called.
    ''' </summary>
    Private Function GenerateKraDirectorFile(dlsubdir As String) As Boolean
        ' One Try covers building, writing and transfer, so an exception in any of them ends in
        ' the same Catch and a False result.
        Try
            ' The whole file is built in memory first, so CreateFile is reached only after every
            ' row has been read without error.
            Dim sbdirector As New System.Text.StringBuilder

            Dim icount As Integer = 0
            With lousrOtherDetails2.grvwkradirector
                ' irow is used as a row handle from 0 to RowCount - 1, so rows are written in the
                ' view's current order. An empty grid skips the loop, leaving only the trailer
                ' line.
                For irow = 0 To .RowCount - 1
                    icount += 1
                    ' Every field follows one pattern. The cell is converted with CStr and
                    ' trimmed. A blank or all-space value becomes a single space, and anything
                    ' else is written trimmed; then "~" is added. For example, "  " gives " ~" and
                    ' " AB12 " gives "AB12~". IIf evaluates both branches, so each cell is read
                    ' and converted twice, and a conversion error in either read goes to the
                    ' Catch.
                    sbdirector.Append(IIf(CStr(lousrOtherDetails2.grvwkradirector.GetRowCellValue(irow, "KRA_DIRECTOR_DPID")).Trim = "", " ", CStr(lousrOtherDetails2.grvwkradirector.GetRowCellValue(irow, "KRA_DIRECTOR_DPID")).Trim) + "~")
                    sbdirector.Append(IIf(CStr(lousrOtherDetails2.grvwkradirector.GetRowCellValue(irow, "KRA_DIRECTOR_CLIENTID")).Trim = "", " ", CStr(lousrOtherDetails2.grvwkradirector.GetRowCellValue(irow, "KRA_DIRECTOR_CLIENTID")).Trim) + "~")
                    ' Here a non-blank value goes through the non-blank branch without Trim, so
                    ' surrounding spaces stay: " Y" is written as " Y~". A blank value still
                    ' becomes a single space.
                    sbdirector.Append(IIf(CStr(lousrOtherDetails2.grvwkradirector.GetRowCellValue(irow, "KRA_DIRECTOR_IS_NOMINEE")).Trim = "", " ", CStr(lousrOtherDetails2.grvwkradirector.GetRowCellValue(irow, "KRA_DIRECTOR_IS_NOMINEE"))) + "~")
                    sbdirector.Append(IIf(CStr(lousrOtherDetails2.grvwkradirector.GetRowCellValue(irow, "KRA_DIRECTOR_DIN_NUMBER")).Trim = "", " ", CStr(lousrOtherDetails2.grvwkradirector.GetRowCellValue(irow, "KRA_DIRECTOR_DIN_NUMBER")).Trim) + "~")
                    sbdirector.Append(IIf(CStr(lousrOtherDetails2.grvwkradirector.GetRowCellValue(irow, "KRA_DIRECTOR_PAN_NUMBER")).Trim = "", " ", CStr(lousrOtherDetails2.grvwkradirector.GetRowCellValue(irow, "KRA_DIRECTOR_PAN_NUMBER")).Trim) + "~")
                    sbdirector.Append(IIf(CStr(lousrOtherDetails2.grvwkradirector.GetRowCellValue(irow, "KRA_DIRECTOR_UID_NUMBER")).Trim = "", " ", CStr(lousrOtherDetails2.grvwkradirector.GetRowCellValue(irow, "KRA_DIRECTOR_UID_NUMBER")).Trim) + "~")
                    sbdirector.Append(IIf(CStr(lousrOtherDetails2.grvwkradirector.GetRowCellValue(irow, "KRA_DIRECTOR_NATIONALITY")).Trim = "", " ", CStr(lousrOtherDetails2.grvwkradirector.GetRowCellValue(irow, "KRA_DIRECTOR_NATIONALITY")).Trim) + "~")
                    sbdirector.Append(IIf(CStr(lousrOtherDetails2.grvwkradirector.GetRowCellValue(irow, "KRA_DIRECTOR_TAX_RES")).Trim = "", " ", CStr(lousrOtherDetails2.grvwkradirector.GetRowCellValue(irow, "KRA_DIRECTOR_TAX_RES")).Trim) + "~")
                    sbdirector.Append(IIf(CStr(lousrOtherDetails2.grvwkradirector.GetRowCellValue(irow, "KRA_DIRECTOR_COUNTRY_BIRTH")).Trim = "", " ", CStr(lousrOtherDetails2.grvwkradirector.GetRowCellValue(irow, "KRA_DIRECTOR_COUNTRY_BIRTH")).Trim) + "~")
                    sbdirector.Append(IIf(CStr(lousrOtherDetails2.grvwkradirector.GetRowCellValue(irow, "KRA_DIRECTOR_PLACE_BIRTH")).Trim = "", " ", CStr(lousrOtherDetails2.grvwkradirector.GetRowCellValue(irow, "KRA_DIRECTOR_PLACE_BIRTH")).Trim) + "~")
                    sbdirector.Append(IIf(CStr(lousrOtherDetails2.grvwkradirector.GetRowCellValue(irow, "KRA_DIRECTOR_SALUTATION")).Trim = "", " ", CStr(lousrOtherDetails2.grvwkradirector.GetRowCellValue(irow, "KRA_DIRECTOR_SALUTATION")).Trim) + "~")
                    sbdirector.Append(IIf(CStr(lousrOtherDetails2.grvwkradirector.GetRowCellValue(irow, "KRA_DIRECTOR_FIRST_NAME")).Trim = "", " ", CStr(lousrOtherDetails2.grvwkradirector.GetRowCellValue(irow, "KRA_DIRECTOR_FIRST_NAME")).Trim) + "~")
                    sbdirector.Append(IIf(CStr(lousrOtherDetails2.grvwkradirector.GetRowCellValue(irow, "KRA_DIRECTOR_MIDDLE_NAME")).Trim = "", " ", CStr(lousrOtherDetails2.grvwkradirector.GetRowCellValue(irow, "KRA_DIRECTOR_MIDDLE_NAME")).Trim) + "~")
                    ' The column names contain "/" and must match the grid's field names exactly,
                    ' because GetRowCellValue looks columns up by name.
                    sbdirector.Append(IIf(CStr(lousrOtherDetails2.grvwkradirector.GetRowCellValue(irow, "KRA_DIRECTOR_LAST_NAME/ENTITY_NAME")).Trim = "", " ", CStr(lousrOtherDetails2.grvwkradirector.GetRowCellValue(irow, "KRA_DIRECTOR_LAST_NAME/ENTITY_NAME")).Trim) + "~")
                    sbdirector.Append(IIf(CStr(lousrOtherDetails2.grvwkradirector.GetRowCellValue(irow, "KRA_DIRECTOR_FATHER/SPOUSE_FIRST_NAME")).Trim = "", " ", CStr(lousrOtherDetails2.grvwkradirector.GetRowCellValue(irow, "KRA_DIRECTOR_FATHER/SPOUSE_FIRST_NAME")).Trim) + "~")
                    sbdirector.Append(IIf(CStr(lousrOtherDetails2.grvwkradirector.GetRowCellValue(irow, "KRA_DIRECTOR_FATHER/SPOUSE_MIDDLE_NAME")).Trim = "", " ", CStr(lousrOtherDetails2.grvwkradirector.GetRowCellValue(irow, "KRA_DIRECTOR_FATHER/SPOUSE_MIDDLE_NAME")).Trim) + "~")
                    sbdirector.Append(IIf(CStr(lousrOtherDetails2.grvwkradirector.GetRowCellValue(irow, "KRA_DIRECTOR_FATHER/SPOUSE_LAST_NAME")).Trim = "", " ", CStr(lousrOtherDetails2.grvwkradirector.GetRowCellValue(irow, "KRA_DIRECTOR_FATHER/SPOUSE_LAST_NAME")).Trim) + "~")
                    sbdirector.Append(IIf(CStr(lousrOtherDetails2.grvwkradirector.GetRowCellValue(irow, "KRA_DIRECTOR_MOTHER_FIRST_NAME")).Trim = "", " ", CStr(lousrOtherDetails2.grvwkradirector.GetRowCellValue(irow, "KRA_DIRECTOR_MOTHER_FIRST_NAME")).Trim) + "~")
                    sbdirector.Append(IIf(CStr(lousrOtherDetails2.grvwkradirector.GetRowCellValue(irow, "KRA_DIRECTOR_MOTHER_MIDDLE_NAME")).Trim = "", " ", CStr(lousrOtherDetails2.grvwkradirector.GetRowCellValue(irow, "KRA_DIRECTOR_MOTHER_MIDDLE_NAME")).Trim) + "~")
                    sbdirector.Append(IIf(CStr(lousrOtherDetails2.grvwkradirector.GetRowCellValue(irow, "KRA_DIRECTOR_MOTHER_LAST_NAME")).Trim = "", " ", CStr(lousrOtherDetails2.grvwkradirector.GetRowCellValue(irow, "KRA_DIRECTOR_MOTHER_LAST_NAME")).Trim) + "~")
                    ' The date is written as the CStr text of the cell value. No date format is
                    ' applied here, so the output is whatever that conversion yields.
                    sbdirector.Append(IIf(CStr(lousrOtherDetails2.grvwkradirector.GetRowCellValue(irow, "KRA_DIRECTOR_DOB/INCORPORATION")).Trim = "", " ", CStr(lousrOtherDetails2.grvwkradirector.GetRowCellValue(irow, "KRA_DIRECTOR_DOB/INCORPORATION")).Trim) + "~")
                    sbdirector.Append(IIf(CStr(lousrOtherDetails2.grvwkradirector.GetRowCellValue(irow, "KRA_DIRECTOR_GENDER")).Trim = "", " ", CStr(lousrOtherDetails2.grvwkradirector.GetRowCellValue(irow, "KRA_DIRECTOR_GENDER")).Trim) + "~")
                    sbdirector.Append(IIf(CStr(lousrOtherDetails2.grvwkradirector.GetRowCellValue(irow, "KRA_DIRECTOR_MARITAL_STATUS")).Trim = "", " ", CStr(lousrOtherDetails2.grvwkradirector.GetRowCellValue(irow, "KRA_DIRECTOR_MARITAL_STATUS")).Trim) + "~")
                    sbdirector.Append(IIf(CStr(lousrOtherDetails2.grvwkradirector.GetRowCellValue(irow, "KRA_DIRECTOR_OCCUPATION/SOURCE_OF_INCOME")).Trim = "", " ", CStr(lousrOtherDetails2.grvwkradirector.GetRowCellValue(irow, "KRA_DIRECTOR_OCCUPATION/SOURCE_OF_INCOME")).Trim) + "~")
                    sbdirector.Append(IIf(CStr(lousrOtherDetails2.grvwkradirector.GetRowCellValue(irow, "KRA_DIRECTOR_PEP_STATUS")).Trim = "", " ", CStr(lousrOtherDetails2.grvwkradirector.GetRowCellValue(irow, "KRA_DIRECTOR_PEP_STATUS")).Trim) + "~")
                    sbdirector.Append(IIf(CStr(lousrOtherDetails2.grvwkradirector.GetRowCellValue(irow, "KRA_DIRECTOR_PEP_APPROVAL_DATE")).Trim = "", " ", CStr(lousrOtherDetails2.grvwkradirector.GetRowCellValue(irow, "KRA_DIRECTOR_PEP_APPROVAL_DATE")).Trim) + "~")
                    ' In the three communication address fields, any "~" inside the text becomes
                    ' "^" after trimming, so the text cannot split the record: "Flat 2~B" is
                    ' written as "Flat 2^B~". The other fields get no such replacement, so a "~"
                    ' inside them would add an extra field to the line.
                    sbdirector.Append(IIf(CStr(lousrOtherDetails2.grvwkradirector.GetRowCellValue(irow, "KRA_DIRECTOR_COMMUNICATION_ADD_1")).Trim = "", " ", CStr(lousrOtherDetails2.grvwkradirector.GetRowCellValue(irow, "KRA_DIRECTOR_COMMUNICATION_ADD_1")).Trim.Replace("~", "^")) + "~")
                    sbdirector.Append(IIf(CStr(lousrOtherDetails2.grvwkradirector.GetRowCellValue(irow, "KRA_DIRECTOR_COMMUNICATION_ADD_2")).Trim = "", " ", CStr(lousrOtherDetails2.grvwkradirector.GetRowCellValue(irow, "KRA_DIRECTOR_COMMUNICATION_ADD_2")).Trim.Replace("~", "^")) + "~")
                    sbdirector.Append(IIf(CStr(lousrOtherDetails2.grvwkradirector.GetRowCellValue(irow, "KRA_DIRECTORCOMMUNICATION_ADD_3")).Trim = "", " ", CStr(lousrOtherDetails2.grvwkradirector.GetRowCellValue(irow, "KRA_DIRECTORCOMMUNICATION_ADD_3")).Trim.Replace("~", "^")) + "~")
                    sbdirector.Append(IIf(CStr(lousrOtherDetails2.grvwkradirector.GetRowCellValue(irow, "KRA_DIRECTOR_CITY")).Trim = "", " ", CStr(lousrOtherDetails2.grvwkradirector.GetRowCellValue(irow, "KRA_DIRECTOR_CITY")).Trim) + "~")
                    sbdirector.Append(IIf(CStr(lousrOtherDetails2.grvwkradirector.GetRowCellValue(irow, "KRA_DIRECTOR_STATE")).Trim = "", " ", CStr(lousrOtherDetails2.grvwkradirector.GetRowCellValue(irow, "KRA_DIRECTOR_STATE")).Trim) + "~")
                    ' This field and the office version further down are written like any other
                    ' field: blank gives a space, otherwise the trimmed text.
                    sbdirector.Append(IIf(CStr(lousrOtherDetails2.grvwkradirector.GetRowCellValue(irow, "KRA_DIRECTOR_CITY/STATE_EMPTY")).Trim = "", " ", CStr(lousrOtherDetails2.grvwkradirector.GetRowCellValue(irow, "KRA_DIRECTOR_CITY/STATE_EMPTY")).Trim) + "~")
                    sbdirector.Append(IIf(CStr(lousrOtherDetails2.grvwkradirector.GetRowCellValue(irow, "KRA_DIRECTOR_COUNTRY")).Trim = "", " ", CStr(lousrOtherDetails2.grvwkradirector.GetRowCellValue(irow, "KRA_DIRECTOR_COUNTRY")).Trim) + "~")
                    sbdirector.Append(IIf(CStr(lousrOtherDetails2.grvwkradirector.GetRowCellValue(irow, "KRA_DIRECTOR_PINCODE")).Trim = "", " ", CStr(lousrOtherDetails2.grvwkradirector.GetRowCellValue(irow, "KRA_DIRECTOR_PINCODE")).Trim) + "~")
                    sbdirector.Append(IIf(CStr(lousrOtherDetails2.grvwkradirector.GetRowCellValue(irow, "KRA_DIRECTOR_TELEPHONE_NUMBER")).Trim = "", " ", CStr(lousrOtherDetails2.grvwkradirector.GetRowCellValue(irow, "KRA_DIRECTOR_TELEPHONE_NUMBER")).Trim) + "~")
                    sbdirector.Append(IIf(CStr(lousrOtherDetails2.grvwkradirector.GetRowCellValue(irow, "KRA_DIRECTOR_FAX_MOBILE")).Trim = "", " ", CStr(lousrOtherDetails2.grvwkradirector.GetRowCellValue(irow, "KRA_DIRECTOR_FAX_MOBILE")).Trim) + "~")
                    sbdirector.Append(IIf(CStr(lousrOtherDetails2.grvwkradirector.GetRowCellValue(irow, "KRA_DIRECTOR_EMAIL_ADDRESS")).Trim = "", " ", CStr(lousrOtherDetails2.grvwkradirector.GetRowCellValue(irow, "KRA_DIRECTOR_EMAIL_ADDRESS")).Trim) + "~")
                    ' The three office address fields get the same "~" to "^" replacement as the
                    ' communication address fields.
                    sbdirector.Append(IIf(CStr(lousrOtherDetails2.grvwkradirector.GetRowCellValue(irow, "KRA_DIRECTOR_OFFICE_ADDRESS_1")).Trim = "", " ", CStr(lousrOtherDetails2.grvwkradirector.GetRowCellValue(irow, "KRA_DIRECTOR_OFFICE_ADDRESS_1")).Trim.Replace("~", "^")) + "~")
                    sbdirector.Append(IIf(CStr(lousrOtherDetails2.grvwkradirector.GetRowCellValue(irow, "KRA_DIRECTOR_OFFICE_ADDRESS_2")).Trim = "", " ", CStr(lousrOtherDetails2.grvwkradirector.GetRowCellValue(irow, "KRA_DIRECTOR_OFFICE_ADDRESS_2")).Trim.Replace("~", "^")) + "~")
                    sbdirector.Append(IIf(CStr(lousrOtherDetails2.grvwkradirector.GetRowCellValue(irow, "KRA_DIRECTOR_OFFICE_ADDRESS_3")).Trim = "", " ", CStr(lousrOtherDetails2.grvwkradirector.GetRowCellValue(irow, "KRA_DIRECTOR_OFFICE_ADDRESS_3")).Trim.Replace("~", "^")) + "~")
                    sbdirector.Append(IIf(CStr(lousrOtherDetails2.grvwkradirector.GetRowCellValue(irow, "KRA_DIRECTOR_OFFICE_CITY")).Trim = "", " ", CStr(lousrOtherDetails2.grvwkradirector.GetRowCellValue(irow, "KRA_DIRECTOR_OFFICE_CITY")).Trim) + "~")
                    sbdirector.Append(IIf(CStr(lousrOtherDetails2.grvwkradirector.GetRowCellValue(irow, "KRA_DIRECTOR_OFFICE_STATE")).Trim = "", " ", CStr(lousrOtherDetails2.grvwkradirector.GetRowCellValue(irow, "KRA_DIRECTOR_OFFICE_STATE")).Trim) + "~")
                    sbdirector.Append(IIf(CStr(lousrOtherDetails2.grvwkradirector.GetRowCellValue(irow, "KRA_DIRECTOR_OFFICE_CITY/STATE_EMPTY")).Trim = "", " ", CStr(lousrOtherDetails2.grvwkradirector.GetRowCellValue(irow, "KRA_DIRECTOR_OFFICE_CITY/STATE_EMPTY")).Trim) + "~")
                    sbdirector.Append(IIf(CStr(lousrOtherDetails2.grvwkradirector.GetRowCellValue(irow, "KRA_DIRECTOR_OFFICE_COUNTRY")).Trim = "", " ", CStr(lousrOtherDetails2.grvwkradirector.GetRowCellValue(irow, "KRA_DIRECTOR_OFFICE_COUNTRY")).Trim) + "~")
                    sbdirector.Append(IIf(CStr(lousrOtherDetails2.grvwkradirector.GetRowCellValue(irow, "KRA_DIRECTOR_OFFICE_PINCODE")).Trim = "", " ", CStr(lousrOtherDetails2.grvwkradirector.GetRowCellValue(irow, "KRA_DIRECTOR_OFFICE_PINCODE")).Trim) + "~")
                    ' These two positions read the same telephone and fax columns as the earlier
                    ' pair in this record, so each row carries those values twice.
                    sbdirector.Append(IIf(CStr(lousrOtherDetails2.grvwkradirector.GetRowCellValue(irow, "KRA_DIRECTOR_TELEPHONE_NUMBER")).Trim = "", " ", CStr(lousrOtherDetails2.grvwkradirector.GetRowCellValue(irow, "KRA_DIRECTOR_TELEPHONE_NUMBER")).Trim) + "~")
                    sbdirector.Append(IIf(CStr(lousrOtherDetails2.grvwkradirector.GetRowCellValue(irow, "KRA_DIRECTOR_FAX_MOBILE")).Trim = "", " ", CStr(lousrOtherDetails2.grvwkradirector.GetRowCellValue(irow, "KRA_DIRECTOR_FAX_MOBILE")).Trim) + "~")
                    sbdirector.Append(IIf(CStr(lousrOtherDetails2.grvwkradirector.GetRowCellValue(irow, "KRA_DIRECTOR_OFFICE_EMAIL_ADDRESS")).Trim = "", " ", CStr(lousrOtherDetails2.grvwkradirector.GetRowCellValue(irow, "KRA_DIRECTOR_OFFICE_EMAIL_ADDRESS")).Trim) + "~")
                    ' The proof and verification fields are copied as text, with no checks on
                    ' their values in this method.
                    sbdirector.Append(IIf(CStr(lousrOtherDetails2.grvwkradirector.GetRowCellValue(irow, "KRA_DIRECTOR_POI")).Trim = "", " ", CStr(lousrOtherDetails2.grvwkradirector.GetRowCellValue(irow, "KRA_DIRECTOR_POI")).Trim) + "~")
                    sbdirector.Append(IIf(CStr(lousrOtherDetails2.grvwkradirector.GetRowCellValue(irow, "KRA_DIRECTOR_POR")).Trim = "", " ", CStr(lousrOtherDetails2.grvwkradirector.GetRowCellValue(irow, "KRA_DIRECTOR_POR")).Trim) + "~")
                    sbdirector.Append(IIf(CStr(lousrOtherDetails2.grvwkradirector.GetRowCellValue(irow, "KRA_DIRECTOR_POR_VERIFICATION")).Trim = "", " ", CStr(lousrOtherDetails2.grvwkradirector.GetRowCellValue(irow, "KRA_DIRECTOR_POR_VERIFICATION")).Trim) + "~")
                    sbdirector.Append(IIf(CStr(lousrOtherDetails2.grvwkradirector.GetRowCellValue(irow, "KRA_DIRECTOR_POI_VERIFICATION")).Trim = "", " ", CStr(lousrOtherDetails2.grvwkradirector.GetRowCellValue(irow, "KRA_DIRECTOR_POI_VERIFICATION")).Trim) + "~")
                    sbdirector.Append(IIf(CStr(lousrOtherDetails2.grvwkradirector.GetRowCellValue(irow, "KRA_DIRECTOR_RISK_CATEGORIZATION_FINALIZATION")).Trim = "", " ", CStr(lousrOtherDetails2.grvwkradirector.GetRowCellValue(irow, "KRA_DIRECTOR_RISK_CATEGORIZATION_FINALIZATION")).Trim) + "~")
                    sbdirector.Append(IIf(CStr(lousrOtherDetails2.grvwkradirector.GetRowCellValue(irow, "KRA_DIRECTOR_INITIAL_RISK_CATEGORIZATION")).Trim = "", " ", CStr(lousrOtherDetails2.grvwkradirector.GetRowCellValue(irow, "KRA_DIRECTOR_INITIAL_RISK_CATEGORIZATION")).Trim) + "~")
                    sbdirector.Append(IIf(CStr(lousrOtherDetails2.grvwkradirector.GetRowCellValue(irow, "KRA_DIRECTOR_KYC_RISK_CATEGORIZATION_OTHER_PARAMETER")).Trim = "", " ", CStr(lousrOtherDetails2.grvwkradirector.GetRowCellValue(irow, "KRA_DIRECTOR_KYC_RISK_CATEGORIZATION_OTHER_PARAMETER")).Trim) + "~")
                    sbdirector.Append(IIf(CStr(lousrOtherDetails2.grvwkradirector.GetRowCellValue(irow, "KRA_DIRECTOR_KYC_RISK_CATEGORIZATION_BASED_ON_INCOME_BRACKET")).Trim = "", " ", CStr(lousrOtherDetails2.grvwkradirector.GetRowCellValue(irow, "KRA_DIRECTOR_KYC_RISK_CATEGORIZATION_BASED_ON_INCOME_BRACKET")).Trim) + "~")
                    sbdirector.Append(IIf(CStr(lousrOtherDetails2.grvwkradirector.GetRowCellValue(irow, "KRA_DIRECTOR_FORM_16_INVESTMENT_IN_CM")).Trim = "", " ", CStr(lousrOtherDetails2.grvwkradirector.GetRowCellValue(irow, "KRA_DIRECTOR_FORM_16_INVESTMENT_IN_CM")).Trim) + "~")
                    ' This last field also ends in "~", so every row line ends with a delimiter,
                    ' and a row always has 58 delimiters before its line break.
                    sbdirector.Append(IIf(CStr(lousrOtherDetails2.grvwkradirector.GetRowCellValue(irow, "KRA_DIRECTOR_UPDATION_DATE")).Trim = "", " ", CStr(lousrOtherDetails2.grvwkradirector.GetRowCellValue(irow, "KRA_DIRECTOR_UPDATION_DATE")).Trim) + "~")
                    ' AppendLine adds Environment.NewLine, so each grid row becomes exactly one
                    ' line of the file.
                    sbdirector.AppendLine()
                Next

            End With
            ' The trailer line holds only "~" followed by a newline. With no rows, this is the
            ' whole file.
            sbdirector.AppendLine("~")

            ' The suffix is built from dlsubdir plus the fixed text "~1.1~~". For example,
            ' dlsubdir "05" gives "05~1.1~~". The value is stored in the shared field before
            ' anything is written.
            strfDetailsID = String.Format("{0:00}", dlsubdir) + "~1.1~~"

            ' The path is plain concatenation, so strControlDirectoryPath must already end with a
            ' separator. For example, "C:\ctl\" with suffix "05~1.1~~" gives
            ' "C:\ctl\1.1.05~1.1~~".
            Dim sddirectorfilename As String = strControlDirectoryPath + "1.1." + strfDetailsID
            ' If CreateFile reports failure, the method returns False at once without trying the
            ' transfer. No message is shown here on this path.
            If Not CreateFile(sddirectorfilename, sbdirector.ToString()) Then
                Return False
            End If
            ' FtpFile receives the directory and the suffix in strfDetailsID, not the full
            ' "1.1."-prefixed name built above. It runs only after CreateFile has succeeded.
            If Not FtpFile(strControlDirectoryPath, strfDetailsID) Then
                ' The shared wait form is hidden before the modal message box is shown on this
                ' failure path.
                WaitForm.Instance.Visible = False
                XtraMsgBox("File Generation Aborted during SFTP.", Nothing, MessageBoxButtons.OK, MessageBoxIcon.Information, Me)
                Return False
            End If

        Catch ex As Exception
            ' Any exception from reading cells, building the text, writing or transfer is shown
            ' through XtraMsgBox and gives False. This path does not touch the wait form.
            XtraMsgBox(ex, Me)
            Return False
        End Try
        ' Reached only when the write and the transfer both succeeded and nothing was thrown.
        Return True
    End Function
End Class
