' Supports the client master form with three kinds of lookup: finding a row in one of two document
' grids by code and document type, loading a profile's option list into a drop-down editor for a
' grid column, and checking that a GST number starts with the code of the state chosen on the
' general, CDSL or NSDL tab. Each database lookup builds a SQL string, and when
' GlobalVariables.EncryptSql is 1 it adds a random salt comment, logs the plain text and encrypts
' it before running it. That salt is shared state in GlobalVariables.SqlSalt, and each query
' overwrites it. Option Compare Text makes every string = and <> in this file case-insensitive,
' including the grid-name tests and the GST prefix test.
Option Compare Text

Imports CCMService.Common
Imports CCMService.DBUtils
Imports DevExpress.ClipboardSource.SpreadsheetML
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.Utils
Imports DevExpress.XtraEditors.DXErrorProvider
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.BandedGrid
Imports CCMService.Entity
Imports System.Security.Cryptography
Imports DevExpress.XtraEditors.Repository

Partial Public Class FrmClientMaster_New
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Shared drop-down editor that GetUTISADetails clears and refills on each call, so it only
    ''' ever holds the latest profile's values.
    ''' </summary>
    Friend RepositoryItemComboBox1 As DevExpress.XtraEditors.Repository.RepositoryItemComboBox
    ''' <summary>
    ''' Must hold an instance before any GST check runs, because each check sends its lookup through
    ''' GetRecord on it.
    ''' </summary>
    Dim loValidationMsg As clsValidate

    ''' <summary>
    ''' Returns the position of the first row whose code and document type both match, searching
    ''' only grvwcdd or grvwcddother as chosen by the grid's name.
    ''' </summary>
    Public Overloads Function FindRowByMultiplValue(ByVal gv As DevExpress.XtraGrid.Views.Grid.GridView, ByVal pan As String, ByVal type As String) As Integer
        Dim lo_dt As DataTable
        ' Sentinel returned for no match, an empty table or an unrecognised grid name.
        Dim lns_returnrow As Integer = -9999999
        If gv.Name = "grvwcdd" Then
            ' ToTable copies the rows in the view's current sort and filter order, so the index is
            ' a position in the view, not in the underlying table.
            lo_dt = TryCast(loUsrSpecDetails.grvwcdd.DataSource, DataView).ToTable
        ElseIf gv.Name = "grvwcddother" Then
            lo_dt = TryCast(loUsrSpecDetails.grvwcddother.DataSource, DataView).ToTable
        End If
        If lo_dt IsNot Nothing Then
            If lo_dt.Rows.Count > 0 Then
                ' Both trimmed values must match, and when there are duplicates only the first row
                ' found is used.
                Dim rows() As DataRow = lo_dt.Select("ccm_cdd_code = '" + pan.Trim + "' and ccm_cdd_doctype = '" + type.Trim + "'")
                If Not rows.Length <= 0 Then
                    lns_returnrow = lo_dt.Rows.IndexOf(rows(0))
                    Return lns_returnrow
                Else
                    Return -9999999
                End If
            Else
                Return lns_returnrow
            End If
        End If
        Return lns_returnrow
    End Function

    Friend Function GetUTISADetails() As Object
        Dim strQuery As String = ""
        ' Single quotes in the selected profile name are doubled so the name stays inside the SQL
        ' literal.
        strQuery = "select ccm_ucp_code,ccm_ucp_flexoption,ccm_ucp_flexvals,ccm_ucp_compfor from " + TABLE_UTI_COMP_PROFILE + " where ccm_ucp_profile='" + loUsrSpecDetails.ccboProfile.Text.ToString.Trim.Replace("'", "''") + "'"
        If CDbl(GlobalVariables.EncryptSql) = 1 Then
            ' Rnd gives a Single in [0,1), for example "0.7055475". It goes after "--" so the
            ' database reads it as a comment, while the text to be encrypted changes on every
            ' call.
            GlobalVariables.SqlSalt = CStr(Rnd())
            strQuery = strQuery + "--" + GlobalVariables.SqlSalt
            ' The plain query is logged before it is encrypted.
            Logger.WriteLog(LogCategory.Info, "GetDetails" + strQuery)
            strQuery = CCMService.Common.CommonCryptoEngine.EncryptSql(strQuery, "<SQL_ENCRYPTION_KEY>")
        End If
        Dim lns_returncode As String

        Dim lovw1 As DataTable
        lovw1 = DBEngine.GetDataTable(strQuery, GlobalVariables.ConnectionString, GlobalVariables.DatabaseType, GlobalVariables.ServerList(0), lns_returncode, GlobalVariables.EncryptSql)

        ' Only the first result row is read, and the table is disposed only on this branch.
        If lovw1.Rows.Count > 0 Then


            ' The choice depends on the first grid row's code, and a blank code leaves the editor
            ' as it was.
            If loUsrSpecDetails.grVwUTISAdetails.GetRowCellValue(0, "ccm_ucp_code").ToString.Trim <> "" Then
                ' A code of 65 or more takes the list from ccm_ucp_flexvals and a lower one takes
                ' it from ccm_ucp_compfor. For example, 70 uses flexvals and 12 uses compfor.
                If Not Convert.ToInt32(loUsrSpecDetails.grVwUTISAdetails.GetRowCellValue(0, "ccm_ucp_code")) < 65 Then
                    If lovw1.Rows(0).Item("ccm_ucp_flexvals").ToString.Trim <> "" Then
                        Dim lsarrFatherRead() As String
                        Dim lochecked As RepositoryItemComboBox
                        lochecked = RepositoryItemComboBox1

                        ' "A, B" splits into "A" and " B". The item then shows " B" untrimmed but
                        ' stores "B" as its value.
                        lsarrFatherRead = lovw1.Rows(0).Item("ccm_ucp_flexvals").ToString.Trim.Split(","c)

                        lochecked.Items.Clear()
                        For ln_loop As Integer = 0 To lsarrFatherRead.Length - 1
                            lochecked.Items.AddRange(New Object() {New DevExpress.XtraEditors.Controls.ImageComboBoxItem(lsarrFatherRead(ln_loop).ToString, lsarrFatherRead(ln_loop).ToString.Trim, 0)})
                        Next
                        ' Space closes the list, and typing is disabled, so a cell can only take
                        ' one of the listed values.
                        lochecked.CloseUpKey = New DevExpress.Utils.KeyShortcut(Keys.Space)
                        lochecked.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.DisableTextEditor
                        lochecked.NullText = ""
                        ' Clearing the local alias leaves the field untouched, and the field is
                        ' what the column is given.
                        lochecked = Nothing
                        loUsrSpecDetails.grVwUTISAdetails.Columns("ccm_ucp_flexopt").ColumnEdit = RepositoryItemComboBox1
                    End If
                Else
                    If lovw1.Rows(0).Item("ccm_ucp_compfor").ToString.Trim <> "" Then
                        Dim lsarrFatherRead() As String
                        Dim lochecked As RepositoryItemComboBox
                        lochecked = RepositoryItemComboBox1

                        lsarrFatherRead = lovw1.Rows(0).Item("ccm_ucp_compfor").ToString.Trim.Split(","c)

                        lochecked.Items.Clear()
                        For ln_loop As Integer = 0 To lsarrFatherRead.Length - 1
                            lochecked.Items.AddRange(New Object() {New DevExpress.XtraEditors.Controls.ImageComboBoxItem(lsarrFatherRead(ln_loop).ToString, lsarrFatherRead(ln_loop).ToString.Trim, 0)})
                        Next
                        lochecked.CloseUpKey = New DevExpress.Utils.KeyShortcut(Keys.Space)
                        lochecked.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.DisableTextEditor
                        lochecked.NullText = ""
                        lochecked = Nothing
                        loUsrSpecDetails.grVwUTISAdetails.Columns("ccm_ucp_flexopt").ColumnEdit = RepositoryItemComboBox1
                    End If

                End If
            End If

            lovw1.Dispose()
        End If

        ' Always returns Nothing, because the method's work is the editor set on the column.
        Return Nothing

    End Function

    ''' <summary>
    ''' True when the first two characters of gstno equal the GST code stored for the chosen state.
    ''' </summary>
    Public Function checkgstno(ByVal gstno As String) As Boolean
        Dim state As String = ""
        Dim gsthead As String = ""
        Dim strqry As String = ""
        Dim pano As String = ""
        Dim exist As Boolean = False

        ' The state name comes from the service branch if one is set, otherwise from the
        ' correspondence state, otherwise from the permanent state, and the displayed Text is what
        ' gets used.
        If loUsrGenInfo.leservicebranch.EditValue.Trim <> "" Then
            state = loUsrGenInfo.leservicebranch.Text
        Else
            If loUsrGenInfo.leGencorrestate.EditValue.Trim <> "" Then
                state = loUsrGenInfo.leGencorrestate.Text
            Else
                state = loUsrGenInfo.leGenpermstate.Text
            End If

        End If
        strqry = String.Empty
        strqry = "select ccm_gsh_code from ccm_gst_header where ccm_gsh_statename='" + state.Replace("'", "''") + "'"

        If CDbl(GlobalVariables.EncryptSql) = 1 Then
            GlobalVariables.SqlSalt = CStr(Rnd())
            strqry = strqry + "--" + GlobalVariables.SqlSalt
            Logger.WriteLog(LogCategory.Info, "GetDetails" + strqry)
            strqry = CCMService.Common.CommonCryptoEngine.EncryptSql(strqry, "<SQL_ENCRYPTION_KEY>")
        End If
        gsthead = loValidationMsg.GetRecord(strqry, CInt(GlobalVariables.EncryptSql))

        ' gstno needs at least two characters for Substring. For example, a state code "27" and
        ' gstno "27ABCDE1234F1Z5" give True.
        If gstno.Substring(0, 2) = gsthead Then
            exist = True
        Else
            exist = False
        End If

        Return exist
    End Function


    ''' <summary>
    ''' Does the same prefix test, but takes the state from the CDSL tab's text boxes.
    ''' </summary>
    Public Function checkCDSLgstno(ByVal gstno As String) As Boolean
        Dim state As String = ""
        Dim gsthead As String = ""
        Dim strqry As String = ""
        Dim pano As String = ""
        Dim exist As Boolean = False


        ' The correspondence state wins when it is not blank, otherwise the permanent state is
        ' used.
        If loUsrCDSLDetails.ctxtcdslcorrstate.Text.Trim <> "" Then
            state = loUsrCDSLDetails.ctxtcdslcorrstate.Text
        Else
            state = loUsrCDSLDetails.ctxtcdslpermanentstate.Text
        End If


        strqry = String.Empty
        strqry = "select ccm_gsh_code from ccm_gst_header where ccm_gsh_statename='" + state.Replace("'", "''") + "'"

        If CDbl(GlobalVariables.EncryptSql) = 1 Then
            GlobalVariables.SqlSalt = CStr(Rnd())
            strqry = strqry + "--" + GlobalVariables.SqlSalt
            Logger.WriteLog(LogCategory.Info, "GetDetails" + strqry)
            strqry = CCMService.Common.CommonCryptoEngine.EncryptSql(strqry, "<SQL_ENCRYPTION_KEY>")
        End If
        gsthead = loValidationMsg.GetRecord(strqry, CInt(GlobalVariables.EncryptSql))

        If gstno.Substring(0, 2) = gsthead Then
            exist = True
        Else
            exist = False
        End If

        Return exist
    End Function

    ''' <summary>
    ''' Does the same prefix test, but takes the state from the NSDL tab.
    ''' </summary>
    Public Function checkNSDLgstno(ByVal gstno As String) As Boolean
        Dim state As String = ""
        Dim gsthead As String = ""
        Dim strqry As String = ""
        Dim pano As String = ""
        Dim exist As Boolean = False


        If loUsrNSDLDetails.lensdlstate.EditValue.Trim <> "" Then
            ' Uses EditValue rather than Text, so the name matched against ccm_gsh_statename is
            ' the editor's stored value.
            state = CStr(loUsrNSDLDetails.lensdlstate.EditValue)
        Else
            ' Falls back to the foreign state when the main NSDL state is blank.
            state = CStr(loUsrNSDLDetails.lensdlforeignstate.EditValue)
        End If


        strqry = String.Empty
        strqry = "select ccm_gsh_code from ccm_gst_header where ccm_gsh_statename='" + state.Replace("'", "''") + "'"

        If CDbl(GlobalVariables.EncryptSql) = 1 Then
            GlobalVariables.SqlSalt = CStr(Rnd())
            strqry = strqry + "--" + GlobalVariables.SqlSalt
            Logger.WriteLog(LogCategory.Info, "GetDetails" + strqry)
            strqry = CCMService.Common.CommonCryptoEngine.EncryptSql(strqry, "<SQL_ENCRYPTION_KEY>")
        End If
        gsthead = loValidationMsg.GetRecord(strqry, CInt(GlobalVariables.EncryptSql))

        If gstno.Substring(0, 2) = gsthead Then
            exist = True
        Else
            exist = False
        End If

        Return exist
    End Function

End Class
