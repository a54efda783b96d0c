' Sets the captions of forty annexure labels on the loUsrNSDLDetails control for one firm. It
' first assigns fixed default captions, then overwrites them with the column comments of a
' firm-specific table, which it reads from the Oracle data dictionary. The query can be encrypted
' according to CommonModule settings, and it runs through DBOperation.ExecQuery with the shared
' connection string, provider and first schema name. Each returned row is routed to one label by
' the two-digit number in its column name. Option Compare Text makes every string comparison in
' this file case-insensitive, including the Select Case on the data type text.
Option Compare Text
Imports WindowsApplication1.StockBroking.Efin.ClientModule.BLL
Imports System.Data.SqlClient
Imports DevExpress.XtraEditors
Imports CCMENTITY
Imports System.Math
Imports CCMBussiness
Imports CCRule
Imports DevExpress.XtraReports.UI
Imports CDSLBusinessLayer
Imports iTextSharp.text
Imports iTextSharp.text.pdf
Imports DevExpress.XtraRichEdit
Imports iTextSharp.text.html
Imports DevExpress.Skins
Imports System.Web.UI.WebControls
Imports DevExpress.XtraGrid
Imports DevExpress.Utils
Imports CCMService.Common
Partial Public Class FrmClientMaster_New
    Inherits DevExpress.XtraEditors.XtraForm
    Implements IMenuDetails
    ''' <summary>
    ''' DataTable held by the form. In the code shown, its only use is being set to Nothing at the
    ''' end of ShowNSDLLabelidentifier, after the labels have been filled.
    ''' </summary>
    Private ddtclientDetails As DataTable
#Region "NSDL Details"
#End Region

  
    ''' <summary>
    ''' lcfirmnumber is used as the prefix of the table name, so a firm number of "01" targets the
    ''' table 01ACC_DET_MAS. Because the name is matched with LIKE, any % or _ in the firm number
    ''' acts as a wildcard and could match several tables.
    ''' </summary>
    Public Sub ShowNSDLLabelidentifier(ByVal lcfirmnumber As String)
        Try
            Dim msSQL As String = ""
            Dim lcErrMsg As String = ""
            Dim myDS As DataTable = Nothing
            ' The defaults come first so that any annexure without a matching column comment still
            ' shows a caption. Annexure 5 uses a control named lblNSDLLabelIdentifire5, not the
            ' lblLabelIdentifire pattern, and must be kept in step with the Case 5 branch below.
            loUsrNSDLDetails.lblLabelIdentifire1.Text = "CMBP Id/ CC Id"
            loUsrNSDLDetails.lblLabelIdentifire2.Text = "Tax Status"
            loUsrNSDLDetails.lblLabelIdentifire3.Text = "Occupation"
            loUsrNSDLDetails.lblLabelIdentifire4.Text = "Exempt CRS/ FATCA"
            loUsrNSDLDetails.lblNSDLLabelIdentifire5.Text = "Bank A/c No-1"
            loUsrNSDLDetails.lblLabelIdentifire6.Text = "Bank A/c No-2"
            loUsrNSDLDetails.lblLabelIdentifire7.Text = "Bank A/c No-3"
            loUsrNSDLDetails.lblLabelIdentifire8.Text = "Demat A/c No-1"
            loUsrNSDLDetails.lblLabelIdentifire9.Text = "Demat A/c No-2"
            loUsrNSDLDetails.lblLabelIdentifire10.Text = "Demat A/c No-3"
            loUsrNSDLDetails.lblLabelIdentifire11.Text = "Income Range"
            loUsrNSDLDetails.lblLabelIdentifire12.Text = "Demat Account Opening Purpose"
            loUsrNSDLDetails.lblLabelIdentifire13.Text = "Corporate No.(CIN No.)"
            loUsrNSDLDetails.lblLabelIdentifire14.Text = "Motherís Maiden Name"
            loUsrNSDLDetails.lblLabelIdentifire15.Text = "Identification Details"
            loUsrNSDLDetails.lblLabelIdentifire16.Text = "Identification Details -2"
            loUsrNSDLDetails.lblLabelIdentifire17.Text = "Identification Details -3"
            loUsrNSDLDetails.lblLabelIdentifire18.Text = "Identification Details -4"
            loUsrNSDLDetails.lblLabelIdentifire19.Text = "Identification Details -5"
            loUsrNSDLDetails.lblLabelIdentifire20.Text = "Identification Details -6"
            loUsrNSDLDetails.lblLabelIdentifire21.Text = "Exchange/Segment Code - 1"
            loUsrNSDLDetails.lblLabelIdentifire22.Text = "Exchange/Segment Code - 2"
            loUsrNSDLDetails.lblLabelIdentifire23.Text = "Exchange/Segment Code - 3"
            loUsrNSDLDetails.lblLabelIdentifire24.Text = "Exchange/Segment Code - 4"
            loUsrNSDLDetails.lblLabelIdentifire25.Text = "Exchange/Segment Code - 5"
            loUsrNSDLDetails.lblLabelIdentifire26.Text = "Exchange/Segment Code - 6"
            loUsrNSDLDetails.lblLabelIdentifire27.Text = "Exchange/Segment Code - 7"
            loUsrNSDLDetails.lblLabelIdentifire28.Text = "Exchange/Segment Code - 8"
            loUsrNSDLDetails.lblLabelIdentifire29.Text = "Exchange/Segment Code - 9"
            loUsrNSDLDetails.lblLabelIdentifire30.Text = "Exchange/Segment Code - 10"
            loUsrNSDLDetails.lblLabelIdentifire31.Text = "Exchange/Segment Code - 11"
            loUsrNSDLDetails.lblLabelIdentifire32.Text = "Exchange/Segment Code - 12"
            loUsrNSDLDetails.lblLabelIdentifire33.Text = "Exchange/Segment Code - 13"
            loUsrNSDLDetails.lblLabelIdentifire34.Text = "Exchange/Segment Code - 14"
            loUsrNSDLDetails.lblLabelIdentifire35.Text = "Exchange/Segment Code - 15"
            loUsrNSDLDetails.lblLabelIdentifire36.Text = "Exchange/Segment Code - 16"
            loUsrNSDLDetails.lblLabelIdentifire37.Text = "Exchange/Segment Code - 17"
            loUsrNSDLDetails.lblLabelIdentifire38.Text = "Exchange/Segment Code - 18"
            loUsrNSDLDetails.lblLabelIdentifire39.Text = "Exchange/Segment Code - 19"
            loUsrNSDLDetails.lblLabelIdentifire40.Text = "Exchange/Segment Code - 20"

            ' SUBSTR(column_name, 5, 2) takes the characters after the ANXR prefix, so ANXR07
            ' yields "07", which TO_NUMBER turns into 7. The join on owner, table and column pairs
            ' each comment with that column's data type and length. If tables with the same name
            ' exist under several owners, each owner contributes rows, and a later row overwrites
            ' the same label.
            msSQL = String.Empty
            msSQL += "Select  c.Table_Name, TO_NUMBER(SUBSTR(c.Column_Name, 5, 2)) Column_Name, c.Comments, t.data_type, t.data_length from All_Col_Comments c, All_Tab_Columns t"
            ' The firm number is part of the table name, and single quotes in it are doubled so it
            ' stays inside the string literal. Ordering by table and then annexure number keeps
            ' the rows in numeric sequence.
            msSQL = msSQL & " Where c.Table_Name Like ('" & Replace(lcfirmnumber, "'", "''") & "ACC_DET_MAS') AND c.column_name like 'ANXR%' AND t.Owner = c.Owner AND t.Table_Name = c.Table_Name AND t.Column_Name = c.Column_Name order by 1, 2"
            ' When encryption is on, a fresh Rnd value is stored in GstrSqlRandomKey and appended
            ' to the statement. The statement is logged while still in plain text and then
            ' encrypted. The same flag is passed to ExecQuery on the next line.
            If CommonModule.GstrSqlEncryption = 1 Then
                CommonModule.GstrSqlRandomKey = CStr(Rnd())
                msSQL = msSQL & "" & CommonModule.GstrSqlRandomKey
                Logger.WriteLog(LogCategory.Query, "" & msSQL)
                msSQL = CommonCryptoEngine.EncryptSql(msSQL, "SQL_ENCRYPTION_KEY_PLACEHOLDER")
            End If
            ' The query runs against the first entry of GstrSchemaNames, using the shared
            ' connection string and provider.
            myDS = DBOperation.ExecQuery(msSQL, CommonModule.GstrConnectionString, CommonModule.GstrProviderName, CommonModule.GstrSchemaNames(0), lcErrMsg, CommonModule.GstrSqlEncryption)
            ' When no rows come back, every label keeps the default set above.
            If myDS.Rows.Count > 0 Then
                Dim iCount As Integer = 0
                For j As Integer = 0 To myDS.Rows.Count - 1
                    ' Column_Name already holds a number from TO_NUMBER, so ToString gives text
                    ' such as "7". Val reads the leading digits, and CInt makes it an Integer. Val
                    ' returns 0 for empty text, which then matches no Case below.
                    iCount = CInt(Val(myDS.Rows(j)("Column_Name").ToString()))
                    ' Each row is matched by its own annexure number, and the string-to-integer
                    ' comparison is numeric. A missing number, such as rows 1, 3, 4, leaves only
                    ' that label at its default.
                    If myDS.Rows(j)("Column_Name").ToString() = iCount Then
                        Dim lsLabelDececription As String = myDS.Rows(j)("Comments").ToString
                        Dim lslabeltype As String = "lblLabelIdentifire" & iCount & ""
                        ' Only annexure numbers 1 to 40 have a branch. A row numbered 0 or 41
                        ' falls through every Case and changes nothing.
                        Select Case iCount
                            Case 1
                                ' PadRight(20) adds trailing spaces up to 20 characters, so a
                                ' comment of "PAN" becomes "PAN" followed by 17 spaces. A comment
                                ' longer than 20 characters is left as it is.
                                loUsrNSDLDetails.lblLabelIdentifire1.Text = "" & myDS.Rows(j)("Comments").ToString.PadRight(20)
                            Case 2
                                loUsrNSDLDetails.lblLabelIdentifire2.Text = "" & myDS.Rows(j)("Comments").ToString.PadRight(20)
                            Case 3
                                loUsrNSDLDetails.lblLabelIdentifire3.Text = "" & myDS.Rows(j)("Comments").ToString.PadRight(20)
                            Case 4
                                loUsrNSDLDetails.lblLabelIdentifire4.Text = "" & myDS.Rows(j)("Comments").ToString.PadRight(20)
                            Case 5
                                ' Trim removes the padding added by PadRight, along with any
                                ' leading spaces, so label 5 shows the bare comment text, unlike
                                ' the other thirty-nine labels.
                                loUsrNSDLDetails.lblNSDLLabelIdentifire5.Text = "" & Trim(myDS.Rows(j)("Comments").ToString.PadRight(20))
                            Case 6
                                loUsrNSDLDetails.lblLabelIdentifire6.Text = "" & myDS.Rows(j)("Comments").ToString.PadRight(20)
                            Case 7
                                loUsrNSDLDetails.lblLabelIdentifire7.Text = "" & myDS.Rows(j)("Comments").ToString.PadRight(20)
                            Case 8
                                loUsrNSDLDetails.lblLabelIdentifire8.Text = "" & myDS.Rows(j)("Comments").ToString.PadRight(20)
                            Case 9
                                loUsrNSDLDetails.lblLabelIdentifire9.Text = "" & myDS.Rows(j)("Comments").ToString.PadRight(20)
                            Case 10
                                loUsrNSDLDetails.lblLabelIdentifire10.Text = "" & myDS.Rows(j)("Comments").ToString.PadRight(20)
                            Case 11
                                loUsrNSDLDetails.lblLabelIdentifire11.Text = "" & myDS.Rows(j)("Comments").ToString.PadRight(20)
                            Case 12
                                loUsrNSDLDetails.lblLabelIdentifire12.Text = "" & myDS.Rows(j)("Comments").ToString.PadRight(20)
                            Case 13
                                loUsrNSDLDetails.lblLabelIdentifire13.Text = "" & myDS.Rows(j)("Comments").ToString.PadRight(20)
                            Case 14
                                loUsrNSDLDetails.lblLabelIdentifire14.Text = "" & myDS.Rows(j)("Comments").ToString.PadRight(20)
                            Case 15
                                loUsrNSDLDetails.lblLabelIdentifire15.Text = "" & myDS.Rows(j)("Comments").ToString.PadRight(20)
                            Case 16
                                loUsrNSDLDetails.lblLabelIdentifire16.Text = "" & myDS.Rows(j)("Comments").ToString.PadRight(20)
                            Case 17
                                loUsrNSDLDetails.lblLabelIdentifire17.Text = "" & myDS.Rows(j)("Comments").ToString.PadRight(20)
                            Case 18
                                loUsrNSDLDetails.lblLabelIdentifire18.Text = "" & myDS.Rows(j)("Comments").ToString.PadRight(20)
                            Case 19
                                loUsrNSDLDetails.lblLabelIdentifire19.Text = "" & myDS.Rows(j)("Comments").ToString.PadRight(20)
                            Case 20
                                loUsrNSDLDetails.lblLabelIdentifire20.Text = "" & myDS.Rows(j)("Comments").ToString.PadRight(20)
                            Case 21
                                loUsrNSDLDetails.lblLabelIdentifire21.Text = "" & myDS.Rows(j)("Comments").ToString.PadRight(20)
                            Case 22
                                loUsrNSDLDetails.lblLabelIdentifire22.Text = "" & myDS.Rows(j)("Comments").ToString.PadRight(20)
                            Case 23
                                loUsrNSDLDetails.lblLabelIdentifire23.Text = "" & myDS.Rows(j)("Comments").ToString.PadRight(20)
                            Case 24
                                loUsrNSDLDetails.lblLabelIdentifire24.Text = "" & myDS.Rows(j)("Comments").ToString.PadRight(20)
                            Case 25
                                loUsrNSDLDetails.lblLabelIdentifire25.Text = "" & myDS.Rows(j)("Comments").ToString.PadRight(20)
                            Case 26
                                loUsrNSDLDetails.lblLabelIdentifire26.Text = "" & myDS.Rows(j)("Comments").ToString.PadRight(20)
                            Case 27
                                loUsrNSDLDetails.lblLabelIdentifire27.Text = "" & myDS.Rows(j)("Comments").ToString.PadRight(20)
                            Case 28
                                loUsrNSDLDetails.lblLabelIdentifire28.Text = "" & myDS.Rows(j)("Comments").ToString.PadRight(20)
                            Case 29
                                loUsrNSDLDetails.lblLabelIdentifire29.Text = "" & myDS.Rows(j)("Comments").ToString.PadRight(20)
                            Case 30
                                loUsrNSDLDetails.lblLabelIdentifire30.Text = "" & myDS.Rows(j)("Comments").ToString.PadRight(20)
                            Case 31
                                loUsrNSDLDetails.lblLabelIdentifire31.Text = "" & myDS.Rows(j)("Comments").ToString.PadRight(20)
                            Case 32
                                loUsrNSDLDetails.lblLabelIdentifire32.Text = "" & myDS.Rows(j)("Comments").ToString.PadRight(20)
                            Case 33
                                loUsrNSDLDetails.lblLabelIdentifire33.Text = "" & myDS.Rows(j)("Comments").ToString.PadRight(20)
                            Case 34
                                loUsrNSDLDetails.lblLabelIdentifire34.Text = "" & myDS.Rows(j)("Comments").ToString.PadRight(20)
                            Case 35
                                loUsrNSDLDetails.lblLabelIdentifire35.Text = "" & myDS.Rows(j)("Comments").ToString.PadRight(20)
                            Case 36
                                loUsrNSDLDetails.lblLabelIdentifire36.Text = "" & myDS.Rows(j)("Comments").ToString.PadRight(20)
                            Case 37
                                loUsrNSDLDetails.lblLabelIdentifire37.Text = "" & myDS.Rows(j)("Comments").ToString.PadRight(20)
                            Case 38
                                loUsrNSDLDetails.lblLabelIdentifire38.Text = "" & myDS.Rows(j)("Comments").ToString.PadRight(20)
                            Case 39
                                loUsrNSDLDetails.lblLabelIdentifire39.Text = "" & myDS.Rows(j)("Comments").ToString.PadRight(20)
                            Case 40
                                loUsrNSDLDetails.lblLabelIdentifire40.Text = "" & myDS.Rows(j)("Comments").ToString.PadRight(20)
                        End Select
                        Dim lsAnnx As String = myDS.Rows(j)("data_type").ToString().Trim()
                        Select Case lsAnnx
                            Case "Yes"
                                lslabeltype = 0
                            Case "No"
                                lslabeltype = 1
                            Case "Not Applicable"
                                lslabeltype = 2
                        End Select
                    End If
                Next
                ' The table is disposed only after every row has been applied to its label.
                myDS.Dispose()
            End If
            ' This line is inside the Try block, so an exception from the query or the loop skips
            ' it. The exception goes to HandleException, which leaves the defaults and any labels
            ' already overwritten in place.
            ddtclientDetails = Nothing
        Catch ex As Exception
            CommonModule.HandleException(ex, Nothing)
        End Try
    End Sub

End Class
