' Maintains master POA records on a form. Navigator buttons move through the rows of _dtMasterPOA
' and pass each row's first column to DisplayValue. The lookup editors, the signature grids, the
' photo binding and the PDF export all get their query text from _objMasterOther.getMasterPOA,
' where a numeric code picks the query. The form also moves an uploaded signature image into a
' per-organisation folder, checks each key typed into an address field, and sends the menu form's
' logo controls to the back when the form is maximised. Because of Option Compare Text, every =
' and <> on strings in this file ignores case.
Option Compare Text

Imports System.Data.OleDb
Imports System.IO
Imports System.Runtime.CompilerServices
Imports System.Runtime.InteropServices.ComTypes

Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Popup
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.BandedGrid
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraReports.UI
Imports TORVEDOR

Partial Public Class frmMasterPOA
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' MasterPOA as a datatable.
    ''' </summary>
    ''' <remarks></remarks>
    Dim _dtMasterPOA As DataTable
    ''' <summary>
    ''' MasterPOA AuthSign
    ''' </summary>
    ''' <remarks></remarks>
    Dim _dtMasterpoaAuthSign As DataTable

    ''' <summary>
    ''' It will capture the screen button
    ''' </summary>
    ''' <remarks></remarks>
    Dim _strButtonFlag As String
    ''' <summary>
    ''' It is used to instantiate the masterplace class
    ''' </summary>
    ''' <remarks></remarks>
    Dim _objMasterOther As clsMasterother

    ''' <summary>
    ''' It will Navigate the Data 
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"> To Register the action when the data is changed</param>
    ''' <remarks></remarks>
    Private Sub DNFillDisplay_ButtonClick(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.NavigatorButtonClickEventArgs) Handles DNFillDisplay.ButtonClick
        Try
            ' Navigation is skipped while the flag matches either constant, and the match ignores
            ' case. Every exception from the block is passed to ExHandler.
            If _strButtonFlag <> clsCollectionLetterChks AndAlso _strButtonFlag <> clsActionDelete Then
                ' First and Last set an absolute row, while Next and Prev step from the
                ' navigator's current position. Any other button type keeps the current position,
                ' so that row is shown again.
                Dim intIndex As Integer = DNFillDisplay.Position
                Dim strButtonType As String = e.Button.ButtonType.ToString()
                Select Case strButtonType
                    Case clsButtonType_First
                        intIndex = 0
                    Case clsButtonType_Last
                        intIndex = _dtMasterPOA.Rows.Count - 1
                    Case clsButtonType_Next
                        intIndex += 1
                    Case clsButtonType_Prev
                        intIndex -= 1
                End Select
                ' Out-of-range targets are dropped. For example, with 5 rows at position 4, Next
                ' gives 5 and nothing is displayed. On an empty table, Last gives -1 and is also
                ' rejected.
                If intIndex >= 0 And intIndex <= _dtMasterPOA.Rows.Count - 1 Then
                    ' The row's first column is the ID used to load the detail.
                    Dim strStateID As String = _dtMasterPOA.Rows(intIndex).Item(0).ToString()
                    DisplayValue(strStateID)
                End If
                ' The audit entry is written even when the target index was out of range.
                ActionAudit.Instance.RegisterAction(ActionAudit.UserAction.Navigate, frmMenu.mnulabel)
            End If
        Catch ex As Exception
            ExHandler(ex, Me)
        End Try
    End Sub
    ''' <summary>
    ''' fills dropdown with dropdown values.
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub FillDropdowns()
        Try
            ' Each lookup edit gets its XML from its own query code, 5 through 11, in a fixed
            ' order. All calls share one Try, so one failure leaves every later lookup unfilled.
            Dim strLookupDataXml As String = _objMasterOther.getMasterPOA(mdlGeneral.strOrgID, 5, "", "", mstrModuleNameForExceptionHandling)
            FillLookupEditWithKey(leDP, strLookupDataXml, strGlobalConnStr, strGlobalCCMServiceURL, strGlobalUserId(0), Nothing, mstrModuleNameForExceptionHandling)
            strLookupDataXml = _objMasterOther.getMasterPOA(mdlGeneral.strOrgID, 6, "", "", mstrModuleNameForExceptionHandling)
            FillLookupEditWithKey(leStatement, strLookupDataXml, strGlobalConnStr, strGlobalCCMServiceURL, strGlobalUserId(0), Nothing, mstrModuleNameForExceptionHandling)
            strLookupDataXml = _objMasterOther.getMasterPOA(mdlGeneral.strOrgID, 7, "", "", mstrModuleNameForExceptionHandling)
            FillLookupEditWithKey(leStatus, strLookupDataXml, strGlobalConnStr, strGlobalCCMServiceURL, strGlobalUserId(0), Nothing, mstrModuleNameForExceptionHandling)
            strLookupDataXml = _objMasterOther.getMasterPOA(mdlGeneral.strOrgID, 8, "", "", mstrModuleNameForExceptionHandling)
            FillLookupEditWithKey(leOccupation, strLookupDataXml, strGlobalConnStr, strGlobalCCMServiceURL, strGlobalUserId(0), Nothing, mstrModuleNameForExceptionHandling)
            strLookupDataXml = _objMasterOther.getMasterPOA(mdlGeneral.strOrgID, 9, "", "", mstrModuleNameForExceptionHandling)
            FillLookupEditWithKey(leTitle, strLookupDataXml, strGlobalConnStr, strGlobalCCMServiceURL, strGlobalUserId(0), Nothing, mstrModuleNameForExceptionHandling)
            strLookupDataXml = _objMasterOther.getMasterPOA(mdlGeneral.strOrgID, 10, "", "", mstrModuleNameForExceptionHandling)
            FillLookupEditWithKey(leStatename, strLookupDataXml, strGlobalConnStr, strGlobalCCMServiceURL, strGlobalUserId(0), Nothing, mstrModuleNameForExceptionHandling)
            strLookupDataXml = _objMasterOther.getMasterPOA(mdlGeneral.strOrgID, 11, "", "", mstrModuleNameForExceptionHandling)
            FillLookupEditWithKey(leSubStatus, strLookupDataXml, strGlobalConnStr, strGlobalCCMServiceURL, strGlobalUserId(0), Nothing, mstrModuleNameForExceptionHandling)
        Catch ex As Exception
            ExHandler(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' It is used to filter the data
    ''' </summary>
    ''' <param name="strID">It is used based on Master POA ID</param>
    ''' <param name="strSearchValue"></param>
    ''' <remarks></remarks>
    Private Sub DisplayValue(ByVal strID As String, ByVal strSearchValue As String)
        Try
            Dim dsMasterpoa As String
            Dim strMsg As String = ""
            ' With an empty ID, the authorised-signatory grid is not refreshed and keeps whatever
            ' it last showed.
            If strID <> "" Then
                dsMasterpoa = _objMasterOther.getMasterPOA(mdlGeneral.strOrgID, 12, "", strID, mstrModuleNameForExceptionHandling)
                ' The strMsg filled here is not checked. The grid is rebound to the new table each
                ' time a record is shown.
                _dtMasterpoaAuthSign = ClsDBUtils.GetDataTableWithExceptionExtd(dsMasterpoa, strGlobalConnStr, strGlobalCCMServiceURL, strGlobalUserId(0), strMsg, mstrModuleNameForExceptionHandling)
                grConAuthSign.DataSource = _dtMasterpoaAuthSign.DefaultView
                Me.grVwAuthSign.OptionsBehavior.Editable = True
            End If
            ' Query 13 always runs, and it takes both the search value and the ID, which may be
            ' empty.
            dsMasterpoa = _objMasterOther.getMasterPOA(mdlGeneral.strOrgID, 13, strSearchValue, strID, mstrModuleNameForExceptionHandling)
            Dim dtNumofSignatures As DataTable = ClsDBUtils.GetDataTableWithExceptionExtd(dsMasterpoa, strGlobalConnStr, strGlobalCCMServiceURL, strGlobalUserId(0), strMsg, mstrModuleNameForExceptionHandling)
            grConNumofSignatures.DataSource = dtNumofSignatures.DefaultView
            ' Both grids are left editable after they are bound.
            Me.grVWNumofSignatures.OptionsBehavior.Editable = True

        Catch ex As Exception
            ExHandler(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' Change the text of MasterPOAID
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub ctxtUniqueRef_LostFocus(sender As Object, e As EventArgs) Handles ctxtUniqueRef.LostFocus
        ' The MasterPOA ID box mirrors the unique reference each time focus leaves that box.
        ctxtMasterPOAID.Text = ctxtUniqueRef.Text
    End Sub
    ''' <summary>
    ''' Upload the Picture and move to the Applicationdirectory
    ''' </summary>
    ''' <param name="MasterPOAID"></param>
    ''' <remarks></remarks>
    Private Sub uploadimage_Masterpoa(ByVal MasterPOAID As Integer)
        Try
            Dim str_Imagepath As String = ""
            Dim file As String = ""
            Dim tpath As String = ""
            ' The source file name is the first two characters of the check-image path plus
            ' "Masterpoa.jpg". For example, "D:\Images\" gives "D:Masterpoa.jpg".
            file = strGlobalCheckImagePath.Substring(0, 2) + "Masterpoa.jpg"
            ' Str puts a leading space before a positive number, and LTrim removes it. For
            ' example, ID 42, org code "ABC" and path "D:\Images\" give "D:\Images\ABC\42MP.jpg".
            tpath = strGlobalCheckImagePath + strGlobalOrgCode + "\" + LTrim(Str(MasterPOAID)) + "MP.jpg"
            ' Dir returns an empty string when the file is not found, so the method stops before
            ' any folder is created.
            If Dir(file) = "" Then
                MsgBox("File does not exist", MsgBoxStyle.Exclamation, "Selected File Error" + Me.Name)
                Exit Sub
            End If
            str_Imagepath = FileLenW(file)
            ' The size value is divided by 1024 and must not exceed 11. A value of 11264 gives
            ' exactly 11 and passes, while 11265 fails. On failure the source file is deleted.
            If Val(str_Imagepath) / 1024 > 11 Then
                MsgBox("File size is Greater than 10KB", MsgBoxStyle.Information, "FileSize Error" + Me.Name)
                Kill(file)
                Exit Sub
            End If
            ' The org-code folder is created first. It is the folder that tpath copies into.
            Dim path As String = strGlobalCheckImagePath + strGlobalOrgCode
            If Dir(path, FileAttribute.Directory) = "" Then
                MkDir(path)
            End If
            ' The steps that follow nest further folders named after the org code, down to seven
            ' levels. Each is made only when Dir reports it missing.
            path = strGlobalCheckImagePath + strGlobalOrgCode + "\" + strGlobalOrgCode + "\"
            If Dir(path, FileAttribute.Directory) = "" Then
                MkDir(path)
            End If
            path = strGlobalCheckImagePath + strGlobalOrgCode + "\" + strGlobalOrgCode + "\" + strGlobalOrgCode + "\"
            If Dir(path, FileAttribute.Directory) = "" Then
                MkDir(path)
            End If
            path = strGlobalCheckImagePath + strGlobalOrgCode + "\" + strGlobalOrgCode + "\" + strGlobalOrgCode + "\" + strGlobalOrgCode + "\"
            If Dir(path, FileAttribute.Directory) = "" Then
                MkDir(path)
            End If
            path = strGlobalCheckImagePath + strGlobalOrgCode + "\" + strGlobalOrgCode + "\" + strGlobalOrgCode + "\" + strGlobalOrgCode + "\" + strGlobalOrgCode + "\"
            If Dir(path, FileAttribute.Directory) = "" Then
                MkDir(path)
            End If
            path = strGlobalCheckImagePath + strGlobalOrgCode + "\" + strGlobalOrgCode + "\" + strGlobalOrgCode + "\" + strGlobalOrgCode + "\" + strGlobalOrgCode + "\" + strGlobalOrgCode + "\"
            If Dir(path, FileAttribute.Directory) = "" Then
                MkDir(path)
            End If
            path = strGlobalCheckImagePath + strGlobalOrgCode + "\" + strGlobalOrgCode + "\" + strGlobalOrgCode + "\" + strGlobalOrgCode + "\" + strGlobalOrgCode + "\" + strGlobalOrgCode + "\" + strGlobalOrgCode + "\"
            If Dir(path, FileAttribute.Directory) = "" Then
                MkDir(path)
            End If
            ' The copy runs only when source and target differ. If FileCopy throws, Kill is
            ' skipped and the source file stays in place.
            If UCase(file) <> UCase(tpath) Then
                FileCopy(file, tpath)
                Kill(file)
            End If
        Catch ex As Exception
            ExHandler(ex, Me)
        End Try
    End Sub

    Private Sub ExportMasterPOAPdf() Handles Me.ExportPdfRequested
        Dim _rptMasterpoa As DataTable = Nothing
        Dim strPDFPath As String
        Dim strSQLQuery As String
        ' The time part uses hyphens instead of colons, which are not allowed in Windows file
        ' names. The extension comes from strexportformat.
        strPDFPath = strGlobalPDFPath & "MasterPoa_" + Now.ToString("yyyy-MM-dd HH-mm-ss") + "." & strexportformat
        ' The query is built outside the Try, so a failure here is not routed to ExHandler.
        strSQLQuery = _objMasterOther.getMasterPOA(mdlGeneral.strOrgID, 14, "", "", mstrModuleNameForExceptionHandling)
        Try
            _rptMasterpoa = GetDataTable(strSQLQuery, mstrModuleNameForExceptionHandling)
            util.ExportToPDF(_rptMasterpoa, Me, True, strPDFPath, Nothing, False, True, False)
        Catch ex As Exception
            ExHandler(ex, Me)
        Finally
            ' The Finally block disposes the report table whether or not the export succeeded. If
            ' GetDataTable threw, there is nothing to dispose.
            If _rptMasterpoa IsNot Nothing Then
                _rptMasterpoa.Dispose()
            End If
        End Try
    End Sub
    ''' <summary>
    ''' calls all events in pagechange event.
    ''' </summary>
    ''' <param name="strID"></param>
    ''' <param name="intRegNo"></param>
    ''' <remarks></remarks>
    Private Sub populateAllev(ByRef strID As String, ByRef intRegNo As Integer)
        Try
            Dim strMsg As String = ""
            Dim dsExp As String = ""
            Dim dtPhoto As DataTable
            ' The old binding must be removed first, because WinForms throws when two bindings
            ' target the same property of a control.
            picMasterpoasign.DataBindings.Clear()
            dsExp = _objMasterOther.getMasterPOA(mdlGeneral.strOrgID, 15, strID, intRegNo, mstrModuleNameForExceptionHandling)
            dtPhoto = ClsDBUtils.GetDataTableWithExceptionExtd(dsExp, strGlobalConnStr, strGlobalCCMServiceURL, strGlobalUserId(0), strMsg, mstrModuleNameForExceptionHandling)
            ' The first two characters of strMsg are a status code, and the rest is the message
            ' shown to the user. A strMsg shorter than two characters makes Substring throw, and
            ' the exception goes to ExHandler. On failure the picture is left unbound.
            If strMsg.Substring(0, 2) <> clsSuc_MsgString Then
                XtraMessageBox.Show(strMsg.Substring(2), clsMsg, MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End If
            ' The image property is bound to the photo column of the table returned by query 15.
            picMasterpoasign.DataBindings.Add(New Binding(clsPropPicEditImage, dtPhoto, clsPasParPhoto))
            ' Only the local reference is cleared. The binding still holds the table.
            dtPhoto = Nothing
        Catch ex As Exception
            ExHandler(ex, Me)
        End Try
    End Sub

    Private Sub frmMasterPOA_SizeChanged(sender As Object, e As EventArgs) Handles Me.SizeChanged
        ' When the form is maximised, the menu form's logo and motto panels are pushed behind
        ' other controls.
        If Me.WindowState = FormWindowState.Maximized Then
            With frmMenu
                .PicApexLogo.SendToBack()
                .PnlCntrApexlogo.SendToBack()
                .lblapexMoto.SendToBack()
                .PnlApexMoto.SendToBack()
            End With
        ElseIf Me.WindowState = FormWindowState.Minimized Or Me.WindowState = FormWindowState.Normal Then
            With frmMenu
            End With
        End If
    End Sub

    Private Sub ctxtAddress1_KeyPress(sender As Object, e As KeyPressEventArgs) Handles ctxtAddress1.KeyPress
        Try
            ' A new validator is created for each keystroke.
            Dim crValidate As New clsValidate.CustomValidationRule
            Dim fnFlag As Boolean

            '' Validating the Keychar value
            fnFlag = crValidate.Validate(sender, e.KeyChar, CStr(sender.Properties.InputType), clsvalid, False)
            ' Assigning Nothing to a Char gives the null character, value 0, in place of the typed
            ' key.
            If fnFlag = False Then
                '' If unable to enter the value, set the KeyChar value to nothing
                e.KeyChar = Nothing
            End If
        Catch ex As Exception
            ' A validation exception goes to ExHandler and leaves the key unchanged.
            ExHandler(ex, Me)
        End Try
    End Sub
End Class
