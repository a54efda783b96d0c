' Builds a comma-separated text file from the family and bank detail rows, and fills the closure
' controls of lousrekyclosure from a service lookup. makeapistringclientprofile filters
' m_dsOnetoManyDetails by TABLE_NAME and pairs each family row with the m_ds row at the same
' index. It writes one line per row, then saves the text through WriteToFile and confirms that the
' file exists. It reuses the fields mnmoduleid as its row counter and msmodulename as the file
' name, so both fields lose their earlier values. Option Compare Text makes every string
' comparison here case-insensitive.
Option Compare Text
Imports System.Text
Imports System.IO
Imports Oracle.ManagedDataAccess.Client
Imports System.IO.File
Imports DevExpress.XtraEditors
Imports System.Data.OleDb
Partial Public Class frmREKYCdetails
    Inherits DevExpress.XtraEditors.XtraForm

    Private mnreportid As Integer
    Private msreporturl As String
    Private mnmoduleid As Integer
    Private msmodulename As String
    Private mstabname As String
    ''' <summary>
    ''' Read by row index in step with the family rows, so it needs at least as many rows as the
    ''' family detail table, or the indexing throws.
    ''' </summary>
    Private m_ds As DataTable
    ''' <summary>
    ''' Holds rows from several detail tables, told apart by their TABLE_NAME column.
    ''' </summary>
    Private m_dsOnetoManyDetails As DataTable


    Private Function makeapistringclientprofile()
        Dim builder As New StringBuilder
        Dim FamilyDetails As System.Data.DataTable
        Dim BankDetails As System.Data.DataTable
        FamilyDetails = New System.Data.DataTable
        BankDetails = New System.Data.DataTable
        Dim colno As Integer

        Dim parameterstring As String = ""
        ' CopyToDataTable throws when given no rows, so an empty match sets the table to Nothing
        ' and its loop below is skipped.
        If m_dsOnetoManyDetails.Select("TABLE_NAME  = 'CLIENT_FAMILY_RELATION_DTL'").Length = 0 Then
            FamilyDetails = Nothing
        Else
            FamilyDetails = m_dsOnetoManyDetails.Select("TABLE_NAME  = 'CLIENT_FAMILY_RELATION_DTL'").CopyToDataTable
        End If
        If m_dsOnetoManyDetails.Select("TABLE_NAME  = 'CLIENT_BANK_DTL'").Length = 0 Then
            BankDetails = Nothing
        Else
            BankDetails = m_dsOnetoManyDetails.Select("TABLE_NAME  = 'CLIENT_BANK_DTL'").CopyToDataTable
        End If
        If Not FamilyDetails Is Nothing Then
            ' The class field is the loop counter; after the loop it equals the row count, and the
            ' bank loop then overwrites it.
            For mnmoduleid = 0 To FamilyDetails.Rows.Count - 1

                For colno = 0 To FamilyDetails.Columns.Count - 1
                    ' Output order follows the table's column order, and columns outside the eight
                    ' named cases add nothing. For example, columns FAMILY_MEMBER_NAME then PAN_NO
                    ' give "url,mName,fName,mPan,fPan," where m is the m_ds value and f the family
                    ' value.
                    Select Case FamilyDetails.Columns(colno).ColumnName.ToString.ToUpper
                        Case "FAMILY_MEMBER_NAME"
                            ' Only this case writes msreporturl, so the line starts with it only
                            ' when this column comes first.
                            parameterstring += msreporturl & "," & m_ds.Rows(mnmoduleid).Item("FAMILY_MEMBER_NAME").ToString & "," & FamilyDetails.Rows(mnmoduleid).Item("FAMILY_MEMBER_NAME").ToString & ","
                        Case "PAN_NO"
                            parameterstring += m_ds.Rows(mnmoduleid).Item("PAN_NO").ToString & "," & FamilyDetails.Rows(mnmoduleid).Item("PAN_NO").ToString & ","
                        Case "TELEPHONE_NO"
                            parameterstring += m_ds.Rows(mnmoduleid).Item("TELEPHONE_NO").ToString & "," & FamilyDetails.Rows(mnmoduleid).Item("TELEPHONE_NO").ToString & ","
                        Case "MOBILE_NO"
                            parameterstring += m_ds.Rows(mnmoduleid).Item("MOBILE_NO").ToString & "," & FamilyDetails.Rows(mnmoduleid).Item("MOBILE_NO").ToString & ","
                        Case "EMAIL_ADDRESS"
                            parameterstring += m_ds.Rows(mnmoduleid).Item("EMAIL_ADDRESS").ToString & "," & FamilyDetails.Rows(mnmoduleid).Item("EMAIL_ADDRESS").ToString & ","
                        Case "FAMILY_MEMBER_RELATION"
                            parameterstring += m_ds.Rows(mnmoduleid).Item("FAMILY_MEMBER_RELATION").ToString & "," & FamilyDetails.Rows(mnmoduleid).Item("FAMILY_MEMBER_RELATION").ToString & ","
                        Case "COLUMN_NAME_7"
                            parameterstring += m_ds.Rows(mnmoduleid).Item("COLUMN_NAME_7").ToString & "," & FamilyDetails.Rows(mnmoduleid).Item("COLUMN_NAME_7").ToString & ","
                        Case "COLUMN_NAME_8"
                            parameterstring += m_ds.Rows(mnmoduleid).Item("COLUMN_NAME_8").ToString & "," & FamilyDetails.Rows(mnmoduleid).Item("COLUMN_NAME_8").ToString & ","

                    End Select
                Next
                ' Each row becomes one line ending in a trailing comma; the buffer is then cleared
                ' for the next row.
                builder.Append(parameterstring)
                builder.Append(vbNewLine)
                parameterstring = ""
            Next

        End If
        If Not BankDetails Is Nothing Then
            For mnmoduleid = 0 To BankDetails.Rows.Count - 1

                For colno = 0 To BankDetails.Columns.Count - 1
                    Select Case BankDetails.Columns(colno).ColumnName.ToString.ToUpper
                        Case "FAMILY_MEMBER_NAME"
                            ' Bank lines keep the same two-slot layout as family lines but leave
                            ' the first slot empty, e.g. "url,,name,".
                            parameterstring += (msreporturl & ",") & "," & BankDetails.Rows(mnmoduleid).Item("FAMILY_MEMBER_NAME").ToString & ","
                        Case "PAN_NO"
                            parameterstring += "," & BankDetails.Rows(mnmoduleid).Item("PAN_NO").ToString & ","
                        Case "TELEPHONE_NO"
                            parameterstring += "," & BankDetails.Rows(mnmoduleid).Item("TELEPHONE_NO").ToString & ","
                        Case "MOBILE_NO"
                            parameterstring += "," & BankDetails.Rows(mnmoduleid).Item("MOBILE_NO").ToString & ","
                        Case "EMAIL_ADDRESS"
                            parameterstring += "," & BankDetails.Rows(mnmoduleid).Item("EMAIL_ADDRESS").ToString & ","
                        Case "FAMILY_MEMBER_RELATION"
                            parameterstring += "," & BankDetails.Rows(mnmoduleid).Item("FAMILY_MEMBER_RELATION").ToString & ","
                        Case "COLUMN_NAME_7"
                            parameterstring += "," & BankDetails.Rows(mnmoduleid).Item("COLUMN_NAME_7").ToString & ","
                        Case "COLUMN_NAME_8"
                            parameterstring += "," & BankDetails.Rows(mnmoduleid).Item("COLUMN_NAME_8").ToString & ","

                    End Select
                Next
                builder.Append(parameterstring)
                builder.Append(vbNewLine)
                parameterstring = ""
            Next
        End If
        ' mstabname is added as the last line, after all detail rows.
        builder.AppendLine(mstabname)
        ' The name depends only on mnreportid, so 42 gives lastlogin24intraday_42.txt, and a rerun
        ' with the same id overwrites that file.
        msmodulename = $"lastlogin24intraday_{mnreportid}" & ".txt"
        Dim filefullpath As String = GlobalCommon.TempImageFilePath & "\" & msmodulename
        ' A write failure returns False without a message, because WriteToFile has already logged
        ' the exception; only a missing file after a successful write hides the wait form and
        ' warns the user.
        If Not WriteToFile(filefullpath, builder.ToString) Then
            Return False
        ElseIf Not GlobalCommon.CheckFileExists(GlobalCommon.TempImageFilePath, msmodulename) Then
            WaitForm.Instance("ShowWaitForm", Nothing) = False
            GlobalCommon.ShowMessage("Unable to generate the file.", Nothing, MessageBoxButtons.OK, MessageBoxIcon.Information, Me)
            Return False
        End If
        Return True


    End Function


    ''' <summary>
    ''' Returns a boxed Boolean. StreamWriter creates or truncates the file, and Using flushes and
    ''' closes it before True is returned; any exception is logged and gives False.
    ''' </summary>
    Private Function WriteToFile(ByVal pstrFilePath As String, ByVal pstrStringtoWriteInFile As String) As Object
        Try

            Using strmwriter As System.IO.StreamWriter = New System.IO.StreamWriter(pstrFilePath)
                strmwriter.Write(pstrStringtoWriteInFile)
            End Using
            Return True
        Catch ex As Exception
            GlobalCommon.writeexceptiontofile(ex, Me)
            Return False
        End Try

    End Function
    ''' <summary>
    ''' Runs with no return value; every error is logged and not rethrown, so the controls may be
    ''' left partly filled.
    ''' </summary>
    Public Sub showclosuredetails()
        Try
            Dim lsclientid As String = ""
            Dim lscodefield As String = ""
            Dim dtStringtoAssign As New System.Data.DataTable
            lsclientid = ""

            ' lscodefield stays empty and goes to getDatasetData together with the string returned
            ' here.
            lsclientid = m_clsRekycdetails.getprofiledata(4, mncommonclientnumber, msreporturl, mnreportid, GlobalCommon.CCMApplicationName)

            dtStringtoAssign = getDatasetData(lsclientid, GlobalCommon.ServiceUrl, GlobalCommon.ServiceUserName, GlobalCommon.ServiceTokens(0), lscodefield, GlobalCommon.CCMApplicationName)

            ' When the result is Nothing or has no rows, nothing changes; only the first row is
            ' ever read.
            If Not dtStringtoAssign Is Nothing Then
                If dtStringtoAssign.Rows.Count > 0 Then
                    If dtStringtoAssign.Rows(0).Item("REKYC_ACCOUNT_STATUS").ToString.Trim = "N" Or dtStringtoAssign.Rows(0).Item("REKYC_ACCOUNT_STATUS").ToString.Trim = "Y" Or dtStringtoAssign.Rows(0).Item("REKYC_ACCOUNT_STATUS").ToString.Trim = "C" Or dtStringtoAssign.Rows(0).Item("REKYC_ACCOUNT_STATUS").ToString.Trim = "I" Then
                        lousrekyclosure.chkTradeAcClose.Checked = True
                    End If
                    If dtStringtoAssign.Rows(0).Item("REKYC_ACCOUNT_STATUS").ToString.Trim = "W" Or dtStringtoAssign.Rows(0).Item("REKYC_ACCOUNT_STATUS").ToString.Trim = "Y" Or dtStringtoAssign.Rows(0).Item("REKYC_ACCOUNT_STATUS").ToString.Trim = "S" Or dtStringtoAssign.Rows(0).Item("REKYC_ACCOUNT_STATUS").ToString.Trim = "I" Then
                        lousrekyclosure.chkCDSLAcClose.Checked = True
                    End If
                    If dtStringtoAssign.Rows(0).Item("REKYC_ACCOUNT_STATUS").ToString.Trim = "X" Or dtStringtoAssign.Rows(0).Item("REKYC_ACCOUNT_STATUS").ToString.Trim = "C" Or dtStringtoAssign.Rows(0).Item("REKYC_ACCOUNT_STATUS").ToString.Trim = "S" Or dtStringtoAssign.Rows(0).Item("REKYC_ACCOUNT_STATUS").ToString.Trim = "I" Then
                        lousrekyclosure.chkNSDLAcClose.Checked = True
                    End If
                    ' Only the value R ticks a holding flag; any other value leaves the box as it
                    ' was.
                    If dtStringtoAssign.Rows(0).Item("REKYC_HOLDING_FLAG").ToString.Trim = "R" Then
                        lousrekyclosure.chkCDSLHoldingflag.Checked = True
                    End If
                    If dtStringtoAssign.Rows(0).Item("REKYC_NSDL_HOLDING_FLAG").ToString.Trim = "R" Then
                        lousrekyclosure.chkNsdlHoldingFlag.Checked = True
                    End If
                    ' Both BOID boxes are always overwritten when a row exists, even with an empty
                    ' string.
                    lousrekyclosure.ctxtcdslboid.Text = dtStringtoAssign.Rows(0).Item("rekyc_cdsl_boid").ToString.Trim
                    lousrekyclosure.ctxtNsdlBoid.Text = dtStringtoAssign.Rows(0).Item("rekyc_nsdl_boid").ToString.Trim
                End If
            End If
        Catch ex As Exception
            GlobalCommon.writeexceptiontofile(ex, Me)
        End Try
    End Sub
End Class
