' Runs a client re-transmit screen: an account-type lookup is filled from a query, and choosing a
' type locks it and unlocks the date range and refresh. Back-office rows, filtered by those dates,
' are then loaded into a read-only grid. Clicking a grid row shows that client's signature images,
' from two or three sources depending on the account type. Every query follows the same path: for
' one database type it gets a random key appended and is encrypted, with a debug log before and
' after, and then goes to modGeneral for execution. Option Compare Text makes this file's string
' comparisons, including Select Case, case-insensitive.
Option Compare Text

Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid.Views.Grid
Imports CCMService.Common

Partial Public Class frmClientReTransmit
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Holds the last table returned by LoadBackOfficeData; the grid is bound to its DefaultView,
    ''' so sorting and filtering in that view show in the grid.
    ''' </summary>
    Dim LDBOTable As DataTable
    ''' <summary>
    ''' Reset to an empty string by ClearForm.
    ''' </summary>
    Dim AcSeg As String

    Private Sub FillAccountType()
        Dim strSql As String = ""
        strSql &= ""
        strSql &= ""
        ' For the matching database type, a fresh Rnd() value becomes modGeneral.gRandomKey, is
        ' appended to the query, and the query is encrypted; the text is logged both before and
        ' after encryption.
        If modGeneral.gDBType = "" Then
            modGeneral.gRandomKey = CStr(Rnd())
            strSql = strSql & "" & modGeneral.gRandomKey
            Logger.WriteLog(LogCategory.Debug, "" & strSql)
            strSql = CommonCryptoEngine.EncryptSql(strSql, "")
            Logger.WriteLog(LogCategory.Debug, "" & strSql)
        End If
        ' Fills leAcctType using the value field, display field and first caption held in
        ' modGeneral globals.
        Dim strResult As String = modGeneral.FillLookUpEdit(leAcctType, strSql, modGeneral.gLookUpValueField, modGeneral.gLookUpDisplayField, modGeneral.gLookUpCaptions(0), Nothing, modGeneral.gDBType)
    End Sub

    ''' <summary>
    ''' Each branch runs only if its status global matches, clears and refills one picture box, and
    ''' binds it to the returned table. An empty result sets the image to Nothing. A Nothing table
    ''' leaves the picture as it was after clearing.
    ''' </summary>
    Private Sub ShowSignature(ByRef strClientCode As String, ByVal intClientId As Integer, ByRef strSignType As String, Optional ByVal strShow As String = "1", Optional ByRef strRemarks As String = "", Optional ByVal intPoaId As Integer = 1, Optional ByVal strPoaCode As String = "0000000")
        Dim strTemp As String = ""
        Dim strSql As String = ""
        ' Runs on every call, whichever branch is taken, so the CDSL picture loses its bindings
        ' each time.
        picCDSLBoSignature.DataBindings.Clear()
        Dim dtCDSL, dtNSDL, dtPOA As DataTable
        Select Case strSignType
            Case ""
                If modGeneral.gCDSLStatus = "" Then
                    strSql = ""
                    strSql &= ""
                    strSql &= ""
                    strSql = strSql & "" & CStr(intClientId) & ""
                    strSql &= ""
                    strSql &= ""
                    If modGeneral.gDBType = "" Then
                        modGeneral.gRandomKey = CStr(Rnd())
                        strSql = strSql & "" & modGeneral.gRandomKey
                        Logger.WriteLog(LogCategory.Debug, "" & strSql)
                        strSql = CommonCryptoEngine.EncryptSql(strSql, "")
                        Logger.WriteLog(LogCategory.Debug, "" & strSql)
                    End If
                    dtCDSL = modGeneral.GetDataTable(strSql, modGeneral.gDBType)
                    If dtCDSL IsNot Nothing Then
                        If dtCDSL.Rows.Count > 0 Then
                            picCDSLBoSignature.DataBindings.Add(New Binding("", dtCDSL, ""))
                        Else
                            picCDSLBoSignature.Image = Nothing
                        End If
                    End If
                End If
            Case ""
                If modGeneral.gNSDLStatus = "" Then
                    picNSDLBoSignature.DataBindings.Clear()
                    picNSDLBoSignature.Image = Nothing
                    strSql = ""
                    strSql &= ""
                    strSql &= ""
                    strSql = strSql & "" & CStr(intClientId) & ""
                    strSql &= ""
                    strSql &= ""
                    If modGeneral.gDBType = "" Then
                        modGeneral.gRandomKey = CStr(Rnd())
                        strSql = strSql & "" & modGeneral.gRandomKey
                        Logger.WriteLog(LogCategory.Debug, "" & strSql)
                        strSql = CommonCryptoEngine.EncryptSql(strSql, "")
                        Logger.WriteLog(LogCategory.Debug, "" & strSql)
                    End If
                    dtNSDL = modGeneral.GetDataTable(strSql, modGeneral.gDBType)
                    If dtNSDL IsNot Nothing Then
                        If dtNSDL.Rows.Count > 0 Then
                            picNSDLBoSignature.DataBindings.Add(New Binding("", dtNSDL, ""))
                        Else
                            picNSDLBoSignature.Image = Nothing
                        End If
                    End If
                End If
            ' This branch has no status check. Its query filters by intPoaId and appends
            ' modGeneral.gCompanyCode.
            Case ""
                picPOASignature.DataBindings.Clear()
                picPOASignature.Image = Nothing
                strSql &= ""
                strSql &= ""
                strSql &= ""
                strSql = strSql & "" & CStr(intPoaId) & ""
                strSql &= ""
                strSql &= ""
                strSql &= ""
                strSql &= ""
                strSql &= "" & CStr(modGeneral.gCompanyCode)
                strSql &= ""
                If modGeneral.gDBType = "" Then
                    modGeneral.gRandomKey = CStr(Rnd())
                    strSql = strSql & "" & modGeneral.gRandomKey
                    Logger.WriteLog(LogCategory.Debug, "" & strSql)
                    strSql = CommonCryptoEngine.EncryptSql(strSql, "")
                    Logger.WriteLog(LogCategory.Debug, "" & strSql)
                End If
                dtPOA = modGeneral.GetDataTable(strSql, modGeneral.gDBType)
                If dtPOA IsNot Nothing Then
                    If dtPOA.Rows.Count > 0 Then
                        picPOASignature.DataBindings.Add(New Binding("", dtPOA, ""))
                    Else
                        picPOASignature.Image = Nothing
                    End If
                End If
            Case ""
        End Select
    End Sub

    ''' <summary>
    ''' Runs only when some text is chosen. It locks the account type so the grid data and the
    ''' chosen type stay paired until ClearForm unlocks it.
    ''' </summary>
    Private Sub leAcctType_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles leAcctType.Validating
        If leAcctType.Text <> "" Then
            cmdRefresh.Enabled = True
            cmdSave.Enabled = False
            cmdExcel.Enabled = False
            leAcctType.Enabled = False
            ddpfromdt.Enabled = True
            ddptodt.Enabled = True
        End If
    End Sub

    Private Sub grVwReTransmit_RowCellClick(ByVal sender As Object, ByVal e As RowCellClickEventArgs) Handles grVwReTransmit.RowCellClick
        ' Reads from the focused row rather than e's row handle. A DBNull client id makes CInt
        ' throw.
        Dim strClientCode As String = CStr(grVwReTransmit.GetRowCellValue(grVwReTransmit.FocusedRowHandle, ""))
        Dim intClientId As Integer = CInt(grVwReTransmit.GetRowCellValue(grVwReTransmit.FocusedRowHandle, ""))
        ' EditValue is compared late-bound, so a Nothing value acts as 0 and matches neither
        ' group. Types 2 or 3 load two signatures and types 6 or 7 load three. Any other type
        ' shows none. Each call passes a POA id of 1.
        If leAcctType.EditValue = 2 Or leAcctType.EditValue = 3 Then
            ShowSignature(strClientCode, intClientId, "", "", "", 1, "")
            ShowSignature(strClientCode, intClientId, "", "", "", 1, "")
        ElseIf leAcctType.EditValue = 6 Or leAcctType.EditValue = 7 Then
            ShowSignature(strClientCode, intClientId, "", "", "", 1, "")
            ShowSignature(strClientCode, intClientId, "", "", "", 1, "")
            ShowSignature(strClientCode, intClientId, "", "", "", 1, "")
        End If
    End Sub

    Private Sub ClearForm()
        ' Nothing is reset unless the user answers Yes. A Yes empties all four grids, clears both
        ' dates and returns the buttons to the state before a type is chosen.
        If XtraMessageBox.Show("", "" & Text, MessageBoxButtons.YesNo) = DialogResult.Yes Then
            GrConLDBackOffice.DataSource = Nothing
            GrConLDCDSL.DataSource = Nothing
            GrConLDNSDL.DataSource = Nothing
            grConReTransmit.DataSource = Nothing
            AcSeg = ""
            leAcctType.Enabled = True
            leAcctType.Focus()
            cmdRefresh.Enabled = False
            cmdSave.Enabled = False
            cmdExcel.Enabled = False
            cmdExit.Enabled = True
            ddpfromdt.Text = ""
            ddptodt.Text = ""
        End If
    End Sub

    Private Sub LoadBackOfficeData()
        Dim strSql As String = ""
        Dim strTemp As String = ""
        strSql = ""
        strSql &= ""
        strSql &= ""
        strSql &= ""
        strSql &= ""
        strSql &= ""
        strSql &= ""
        strSql &= ""
        strSql &= ""
        strSql &= ""
        strSql &= ""
        strSql &= ""
        strSql &= ""
        ' The date filter is added only when both dates have text. Each single quote is doubled,
        ' so a date text like 01'02 becomes 01''02 and stays inside its SQL string literal.
        If ddpfromdt.Text <> "" And ddptodt.Text <> "" Then
            strSql = strSql & "" & ddpfromdt.Text.Replace("'", "''") & ""
            strSql = strSql & "" & ddptodt.Text.Replace("'", "''") & ""
        End If
        strSql &= ""
        If modGeneral.gDBType = "" Then
            modGeneral.gRandomKey = CStr(Rnd())
            strSql = strSql & "" & modGeneral.gRandomKey
            Logger.WriteLog(LogCategory.Debug, "" & strSql)
            strSql = CommonCryptoEngine.EncryptSql(strSql, "")
            Logger.WriteLog(LogCategory.Debug, "" & strSql)
        End If
        ' A Nothing result unbinds the grid instead of showing old rows.
        LDBOTable = modGeneral.GetDataTable(strSql, modGeneral.gDBType)
        If LDBOTable IsNot Nothing Then
            GrConLDBackOffice.DataSource = LDBOTable.DefaultView
        Else
            GrConLDBackOffice.DataSource = Nothing
        End If
        ' The grid is made read-only and reformatted on every load, whether or not data came back.
        GrVwLDBackOffice.OptionsBehavior.Editable = False
        modGeneral.FormatGrid(GrVwLDBackOffice)
    End Sub

End Class
