' Saves the profile settings edited on this form and refreshes the shared profile values from the
' result. The button handler first checks the modify-right flag, then asks Yes/No/Cancel. On Yes
' it builds a list of name-equals-value strings, encrypting every credential and connection value
' (but not the display-slab or checker-count values) when StEncryption is yes, and passes the list
' to querygeneration. A reply starting with "-1" locks the fields and reloads the three profile
' sections into shared St values. No and Cancel only reset the edit state, and the key handler
' closes the form or opens help.
Option Compare Text

#Region "Imports"
Imports DevExpress.XtraEditors.DXErrorProvider

Imports System
Imports System.IO.IsolatedStorage
Imports System.Windows.Forms
Imports System.IO.File
Imports System.IO.Path
Imports System.Collections
Imports DevExpress.XtraNavBar
Imports DevExpress.Utils
Imports DevExpress.XtraEditors
Imports System.DirectoryServices
Imports TORVEDOR
Imports DevExpress.XtraBars
Imports DevExpress.Spreadsheet
#End Region

Partial Public Class frmProfileSetting
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Shared helper whose LD_EnableChange switches the whole form between editable and locked.
    ''' </summary>
    Private clsCommon As LDcommonFunctions
    ''' <summary>
    ''' Set to CCM_CONST_ADD just before saving and sent as the form-name parameter; cleared by No
    ''' and Cancel.
    ''' </summary>
    Private strEditmode As String
    ''' <summary>
    ''' Every branch of the button handler sets this to False; nothing in this handler reads it.
    ''' </summary>
    Private bolIsViewEnable As Boolean
    ''' <summary>
    ''' Gate for the button handler: while False, a click only shows the no-rights message. Every
    ''' branch of the handler sets it back to False.
    ''' </summary>
    Private bolIsEnableView As Boolean
    ''' <summary>
    ''' Used here only for getImportLookup when the CD profile section is reloaded.
    ''' </summary>
    Private objExportToExcel As clsImportExport

    ''' <summary>
    ''' Both the Caption tests and the status test below are case-insensitive because of Option
    ''' Compare Text.
    ''' </summary>
    Private Sub frmProfileSetting_ButtonClick() Handles Me.ButtonClick
        Dim strErrMsg As String
        Dim intresult As String
        Dim sqlcmd As String
        Dim reportstr As String
        Try
            strErrMsg = ""
            If bolIsEnableView = False Then
                XtraMessageBox.Show(CCM_ERR_NO_RIGHTS_MODIFY, "" + " " + Me.Text, MessageBoxButtons.OK)
                Exit Sub
            Else
                ' The reply is compared against DialogResult values to pick one of three paths:
                ' save, keep editing, or lock without saving.
                intresult = XtraMessageBox.Show(CCM_MSG_MODIFY, "" + " " + Me.Text, MessageBoxButtons.YesNoCancel)
                If intresult = DialogResult.Yes Then
                    ' The wait form stays up while the parameter list is built and the save query
                    ' runs; it is hidden before the reply is parsed.
                    WaitForm.Instance("", Me) = True
                    strEditmode = CCM_CONST_ADD
                    ' The form is locked before the save, so it stays read-only whichever status
                    ' comes back.
                    clsCommon.LD_EnableChange(Me, False)

                    ' Disables the Add and New menu items and enables every other item. The "&"
                    ' prefix matches a New caption written with an accelerator key.
                    For Each objItem As Object In brMainMenu.Items
                        If objItem.Caption = CCM_LBL_ADD Or objItem.Caption = "&" + CCM_LBL_NEW Then
                            objItem.Enabled = False
                        Else
                            objItem.Enabled = True
                        End If
                    Next

                    bolIsViewEnable = False
                    Dim arrParameters1 As New ArrayList
                    With arrParameters1
                        ' SysID goes first, followed by the form-name entry carrying strEditmode;
                        ' the settings entries come after it.
                        Dim addID As Integer = arrParameters1.Add(SysID)
                        arrParameters1.Add(CCM_CONST_FORMNAME + CCM_CONST_EQUAL + strEditmode)

                        ' In the encrypted branch, values are encrypted as typed with no Trim. In
                        ' the plain branch every value is trimmed, so " abc " is sent as "abc".
                        If StEncryption = CCM_VALUE_YES Then
                            Dim param3 As Integer = arrParameters1.Add(CCM_CONST_LDUSERNAME + CCM_CONST_EQUAL + CryptingEngine.Encrypt(ctxtLdUsername.Text))
                            arrParameters1.Add(CCM_CONST_LDCONSTRING + CCM_CONST_EQUAL + CryptingEngine.Encrypt(ctxtLDConnectionString.Text))
                            Dim param4 As Integer = arrParameters1.Add(CCM_CONST_CDSLUSERNAME + CCM_CONST_EQUAL + CryptingEngine.Encrypt(ctxtCDSLUsername.Text))
                            arrParameters1.Add(CCM_CONST_CDSLCONSTRING + CCM_CONST_EQUAL + CryptingEngine.Encrypt(ctxtCDSLConnectionString.Text))
                            Dim param5 As Integer = arrParameters1.Add(CCM_CONST_NSDLUSERNAME + CCM_CONST_EQUAL + CryptingEngine.Encrypt(ctxtNSDLUserName.Text))
                            Dim param6 As Integer = arrParameters1.Add(CCM_CONST_NSDLCONSTRING + CCM_CONST_EQUAL + CryptingEngine.Encrypt(ctxtNSDLConnectionString.Text))
                            Dim param7 As Integer = arrParameters1.Add(CCM_CONST_DISPLAYSLAB + CCM_CONST_EQUAL + ctxtDisplaySlab.Text)
                            Dim param8 As Integer = arrParameters1.Add(CCM_CONST_NOOFCHECKERS + CCM_CONST_EQUAL + ntxtNoofCheckers.Text)
                            Dim param9 As Integer = arrParameters1.Add(CCM_CONST_LDPASSWORD + CCM_CONST_EQUAL + CryptingEngine.Encrypt(ctxtLDPassword.Text))
                            Dim param10 As Integer = arrParameters1.Add(CCM_CONST_CDSLPASSWORD + CCM_CONST_EQUAL + CryptingEngine.Encrypt(ctxtCDSLPassword.Text))
                            arrParameters1.Add(CCM_CONST_NSDLPASSWORD + CCM_CONST_EQUAL + CryptingEngine.Encrypt(ctxtNSDLPassword.Text))
                        Else
                            Dim param3 As Integer = arrParameters1.Add(CCM_CONST_LDUSERNAME + CCM_CONST_EQUAL + ctxtLdUsername.Text.Trim)
                            arrParameters1.Add(CCM_CONST_LDCONSTRING + CCM_CONST_EQUAL + ctxtLDConnectionString.Text.Trim)
                            Dim param4 As Integer = arrParameters1.Add(CCM_CONST_CDSLUSERNAME + CCM_CONST_EQUAL + ctxtCDSLUsername.Text.Trim)
                            arrParameters1.Add(CCM_CONST_CDSLCONSTRING + CCM_CONST_EQUAL + ctxtCDSLConnectionString.Text.Trim)
                            Dim param5 As Integer = arrParameters1.Add(CCM_CONST_NSDLUSERNAME + CCM_CONST_EQUAL + ctxtNSDLUserName.Text.Trim)
                            Dim param6 As Integer = arrParameters1.Add(CCM_CONST_NSDLCONSTRING + CCM_CONST_EQUAL + ctxtNSDLConnectionString.Text.Trim)
                            Dim param7 As Integer = arrParameters1.Add(CCM_CONST_DISPLAYSLAB + CCM_CONST_EQUAL + ctxtDisplaySlab.Text.Trim)
                            Dim param8 As Integer = arrParameters1.Add(CCM_CONST_NOOFCHECKERS + CCM_CONST_EQUAL + ntxtNoofCheckers.Text.Trim)
                            Dim param9 As Integer = arrParameters1.Add(CCM_CONST_LDPASSWORD + CCM_CONST_EQUAL + ctxtLDPassword.Text.Trim)
                            Dim param10 As Integer = arrParameters1.Add(CCM_CONST_CDSLPASSWORD + CCM_CONST_EQUAL + ctxtCDSLPassword.Text.Trim)
                            Dim param11 As Integer = arrParameters1.Add(CCM_CONST_NSDLPASSWORD + CCM_CONST_EQUAL + ctxtNSDLPassword.Text.Trim)
                        End If
                    End With

                    ' The reply holds a two-character status followed by a message. For example,
                    ' "-1Saved" yields status "-1" and shows "Saved".
                    sqlcmd = querygeneration(CCM_CONST_UPDATEPROJECTPROFILESETTING, arrParameters1, StrConn, StrConnOracle, CNTYPE(0), 1)

                    WaitForm.Instance("", Nothing) = False
                    ' A reply shorter than two characters makes Substring throw, which is caught
                    ' and passed to HandleError.
                    If sqlcmd.Substring(0, 2) = "-1" Then
                        ctxtLdUsername.Enabled = False
                        ctxtLDConnectionString.Enabled = False
                        ctxtCDSLUsername.Enabled = False
                        ctxtCDSLConnectionString.Enabled = False
                        ctxtNSDLUserName.Enabled = False
                        ctxtNSDLConnectionString.Enabled = False
                        ctxtDisplaySlab.Enabled = False
                        ntxtNoofCheckers.Enabled = False
                        ctxtLDPassword.Enabled = False
                        ctxtCDSLPassword.Enabled = False
                        ctxtNSDLPassword.Enabled = False

                        ' Reloads the saved profile. If the table has no rows, all the St section
                        ' values keep their earlier contents.
                        Dim DtProjectProfile As DataTable = CryptingEngine.GetProfileDetails()

                        If DtProjectProfile.Rows.Count > 0 Then
                            ' Each of the three sections follows the same rule. An empty trimmed
                            ' value sets the section flag to No and clears its three strings;
                            ' otherwise the flag is Yes and the trimmed value is copied.
                            If Trim(DtProjectProfile.Rows(0)(9999).ToString()) = "" Then
                                StSecondaryConnectionString = CCM_VALUE_NO
                                StFormName = ""
                                StProjectProfile = ""
                                StProjectPassword = ""
                            Else
                                StSecondaryConnectionString = CCM_VALUE_YES
                                StFormName = Trim(DtProjectProfile.Rows(0)(9999).ToString())
                                StProjectProfile = Trim(DtProjectProfile.Rows(0)(9999).ToString())
                                StProjectPassword = Trim(DtProjectProfile.Rows(0)(9999).ToString())
                            End If

                            If Trim(DtProjectProfile.Rows(0)(9999).ToString()) = "" Then
                                StSecondaryConnectionStringCD = CCM_VALUE_NO
                                StFormNameCD = ""
                                StProjectProfileCD = ""
                                StProjectPasswordCD = ""
                            Else
                                StSecondaryConnectionStringCD = CCM_VALUE_YES
                                StFormNameCD = Trim(DtProjectProfile.Rows(0)(9999).ToString())
                                StProjectProfileCD = Trim(DtProjectProfile.Rows(0)(9999).ToString())
                                StProjectPasswordCD = Trim(DtProjectProfile.Rows(0)(9999).ToString())
                                ' Only the CD section also runs a lookup query and stores its
                                ' first row as a Long. An empty result or a value that cannot be
                                ' converted throws, and HandleError handles it.
                                Dim dbLookupCD As String = objExportToExcel.getImportLookup(StCompanyCode, 2, StSystemDate)
                                Dim tbProfileValueCD As DataTable = GetUsingCon(dbLookupCD, StrConn, StrConnOracle, CNTYPE(0), strErrMsg, StSystemDate)
                                StIsConnectionValidCD = CType(tbProfileValueCD.Rows(0)(9999), Long)
                                tbProfileValueCD = Nothing
                            End If

                            If Trim(DtProjectProfile.Rows(0)(9999).ToString()) = "" Then
                                StSecondaryConnectionStringND = CCM_VALUE_NO
                                StFormNameND = ""
                                StProjectProfileND = ""
                                StProjectPasswordND = ""
                            Else
                                StSecondaryConnectionStringND = CCM_VALUE_YES
                                StFormNameND = Trim(DtProjectProfile.Rows(0)(9999).ToString())
                                StProjectProfileND = Trim(DtProjectProfile.Rows(0)(9999).ToString())
                                StProjectPasswordND = Trim(DtProjectProfile.Rows(0)(9999).ToString())
                            End If
                        End If
                    End If

                    ' The list is emptied whatever the status, since each save builds a fresh one.
                    arrParameters1.Clear()
                    ' After a save attempt, further clicks report no rights until something sets
                    ' this flag back to True.
                    bolIsEnableView = False
                    ' The message part is shown for both success and failure statuses.
                    intresult = XtraMessageBox.Show(sqlcmd.Substring(2), "" + " " + Me.Text, MessageBoxButtons.OK)
                ElseIf intresult = DialogResult.No Then

                    strEditmode = ""
                    ' Keeps the form editable so the user can keep changing values. The three
                    ' connection-string fields stay disabled.
                    clsCommon.LD_EnableChange(Me, True)
                    ctxtLDConnectionString.Enabled = False
                    ctxtCDSLConnectionString.Enabled = False
                    ctxtNSDLConnectionString.Enabled = False

                    bolIsViewEnable = False
                    bolIsEnableView = False
                    strEditmode = ""

                ElseIf intresult = DialogResult.Cancel Then

                    strEditmode = ""
                    ' Locks the form and resets the menu exactly as the save path does, but
                    ' nothing is sent.
                    clsCommon.LD_EnableChange(Me, False)

                    For Each objItem As Object In brMainMenu.Items
                        If objItem.Caption = CCM_LBL_ADD Or objItem.Caption = "&" + CCM_LBL_NEW Then
                            objItem.Enabled = False
                        Else
                            objItem.Enabled = True
                        End If
                    Next
                    bolIsViewEnable = False
                    bolIsEnableView = False

                End If
            End If
        Catch ex As Exception
            HandleError(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' The form receives these keys from focused child controls only when its KeyPreview property
    ''' is on.
    ''' </summary>
    Private Sub frmProfileSetting_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Try
            If e.KeyCode = Keys.Escape Then
                CloseForm()
            ElseIf e.KeyCode = Keys.F1 Then
                ' Opens the help file at the application's startup path by topic id.
                System.Windows.Forms.Help.ShowHelp(Me, System.Windows.Forms.Application.StartupPath + "", HelpNavigator.TopicId, "")
            End If
        Catch ex As Exception
            ' Errors from closing the form or opening help are routed to the same HandleError used
            ' by the button handler.
            HandleError(ex, Me)
        End Try
    End Sub

End Class
