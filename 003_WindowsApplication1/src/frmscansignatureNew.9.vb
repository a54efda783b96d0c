' Brings in a depositor image for the current idno and stores it as a JPEG in the Depositor folder
' under convertPath. ScanDoc copies a file picked in the main menu's shared dialog, and
' ScanDocWIA1 takes a scan from a WIA device. Both build the same target name from idno and prsnt,
' offer to overwrite an existing file, and then reject files larger than a byte limit chosen by
' CompCode(16). Option Compare Text makes the string comparisons here ignore case.
Option Compare Text

Partial Public Class frmscansignatureNew
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Bare file name of the most recent target, without the folder, written by both scan methods.
    ''' </summary>
    Private RetStrg As String
    ''' <summary>
    ''' First part of every target file name, so it must be set before either scan method is called.
    ''' </summary>
    Private idno As Integer
    Private FlePath As String
    Private newfilename As String
    Private prsnt As Integer
    ''' <summary>
    ''' Full target path used by ScanDoc; it is blanked when the size check rejects the file.
    ''' </summary>
    Private SCN_Path As String

#Region "Fingerprint Class Declartion"

#Region "Filter & Filename Properites"

    ''' <summary>
    ''' Source path picked in the dialog; mvarFileName1 holds the destination path.
    ''' </summary>
    Private Property mvarFileName As Object
    Private Property mvarFileName1 As Object

#End Region

    ''' <summary>
    ''' Returns True only after the chosen file has been copied and passes the size check;
    ''' cancelling, declining the overwrite or an error all leave the default False.
    ''' </summary>
    Private Function ScanDoc(ByVal prsnt As Integer) As Boolean

        Try

            Frm_Main_Menu.Cmdlg.Title = "Apex Gen scanner dialog"  '' Providing Dialog Title

            Frm_Main_Menu.Cmdlg.Filter = "JPEG Files (*.JPG)|*.jpg"  '' Filtering 

            Frm_Main_Menu.Cmdlg.FileName = "1"  '' Setting Default File Name As 1

            ' LTrim removes the leading space Str gives a non-negative number; for example, idno
            ' 12 and prsnt 3 give Depositor\123_.jpg.
            SCN_Path = convertPath & "Depositor\" & idno & LTrim(Str(prsnt)) & "_" & ".jpg"
            RetStrg = idno & LTrim(Str(prsnt)) & "_" & ".jpg"

            If Frm_Main_Menu.Cmdlg.ShowDialog() = Windows.Forms.DialogResult.OK Then
                Select Case Frm_Main_Menu.Cmdlg.FileName
                    '' If OK is pressed the Dialog box is evaluated by the Case Statement
                    Case ""
                        Exit Function
                    Case Else
                        mvarFileName = Frm_Main_Menu.Cmdlg.FileName
                        mvarFileName1 = SCN_Path
                        If RetStrg = "" Then Exit Function
                        If System.IO.File.Exists(mvarFileName1) Then
                            ' The file is only deleted if the user answers Yes; No keeps it and returns False.
                            If DevExpress.XtraEditors.XtraMessageBox.Show("This File already Scanned do you wish to override?", FilenameQuestionInfo1 & Text, MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                                Kill(mvarFileName1)
                            Else
                                Exit Function
                            End If
                        End If
                        ' The final True argument lets the copy replace a file that is already at
                        ' the target.
                        System.IO.File.Copy(CStr(mvarFileName), CStr(mvarFileName1), True)
                End Select
            Else
                Exit Function
            End If
            Dim FilNam As String
            FilNam = Treename(SCN_Path)

#Region "Image Resolution"

            ' The byte limit is 50000 for the CCM codes, 20000 for CG and 14000 for any other
            ' code; for example, a 30000-byte file passes for CCM but is rejected for CG.
            If (CompCode(16) = CCM1 Or CompCode(16) = CCM2 Or CompCode(16) = CCM_Old Or
   CompCode(16) = CCM Or CompCode(16) = CCM_New) Then

                If FileLen(SCN_Path) > 50000 Then
                    Dim rt2 As DialogResult
                    rt2 = DevExpress.XtraEditors.XtraMessageBox.Show(FilenameQuestionInfo & FilenameQuestionInfo3, FilenameQuestionInfo1 & Text)
                    ' On rejection the preview is cleared, the message box is only informational,
                    ' and False is returned.
                    ImgCl.Image = Nothing
                    ScanDoc = False
                    SCN_Path = ""
                    Exit Function
                End If
            ElseIf CompCode(16) = CG Then

                If FileLen(SCN_Path) > 20000 Then
                    Dim rt2 As DialogResult
                    rt2 = DevExpress.XtraEditors.XtraMessageBox.Show(FilenameQuestionInfo2 & FilenameQuestionInfo3, FilenameQuestionInfo1 & Text)
                    ImgCl.Image = Nothing
                    ScanDoc = False
                    SCN_Path = ""
                    Exit Function
                End If

            Else

                If FileLen(SCN_Path) > 14000 Then
                    DevExpress.XtraEditors.XtraMessageBox.Show(FilenameQuestionInfo & FilenameQuestionInfo3, FilenameQuestionInfo1 & Text)
                    ImgCl.Image = Nothing
                    ScanDoc = False
                    SCN_Path = ""
                    Exit Function

                End If
            End If
#End Region
            ScanDoc = True
        Catch ex As Exception  '' if error occurs
            ' The error is written out through SendErrorToText, and the function returns False
            ' because the return value was never set to True.
            SendErrorToText(ex, Me)
        End Try
    End Function

    ''' <summary>
    ''' Same naming and size rules as ScanDoc, but the image comes straight from a WIA device.
    ''' </summary>
    Private Function ScanDocWIA1(ByVal prsnt As Integer) As Boolean
        Dim dialog As New WIA.CommonDialog
        Dim svrPath As String
        Try

            ' Set Path for Storing Images
            svrPath = convertPath & "Depositor\" & idno & LTrim(Str(prsnt)) & "_" & ".jpg"
            RetStrg = idno & LTrim(Str(prsnt)) & "_" & ".jpg"

            ' Both image controls are cleared before scanning, so a failed scan leaves no earlier
            ' picture on show.
            AxImgMain.Image = Nothing
            ImgCl.Image = Nothing

            Dim FilNam As String

            If System.IO.File.Exists(svrPath) Then
                ' Answering No exits before the scanner dialog is ever opened.
                If DevExpress.XtraEditors.XtraMessageBox.Show("This File already Scanned do you wish to override?", FilenameQuestionInfo1 & Text, MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then Exit Function
                Kill(svrPath)
            End If

            ' Opens the WIA acquire dialog with maximum-quality bias and no device type or intent
            ' given; it returns Nothing when the user cancels.
            Dim imgOBJ As Object = dialog.ShowAcquireImage(WIA.WiaDeviceType.UnspecifiedDeviceType _
                                             , WIA.WiaImageIntent.UnspecifiedIntent _
                                             , WIA.WiaImageBias.MaximizeQuality _
                                             , "{00000000-0000-0000-0000-000000000000}", _
                                                                        False, True, False)

            If imgOBJ Is Nothing Then Exit Function
            ' The earlier Kill has cleared the path, so the save writes a new file there.
            imgOBJ.SaveFile(svrPath)
            FilNam = Treename(svrPath)

#Region "Image Resolution"

            ScanDocWIA1 = False

            ' No CG branch exists here, so CG codes fall through to the 14000-byte limit.
            If (CompCode(16) = CCM1 Or CompCode(16) = CCM2 Or CompCode(16) = CCM_Old Or
 CompCode(16) = CCM Or CompCode(16) = CCM_New) Then

                If FileLen(svrPath) > 50000 Then
                    Dim rt2 As DialogResult
                    rt2 = DevExpress.XtraEditors.XtraMessageBox.Show(FilenameQuestionInfo & FilenameQuestionInfo3, FilenameQuestionInfo1 & Text)
                    ImgCl.Image = Nothing
                    ScanDocWIA1 = False
                    svrPath = ""
                    Exit Function
                End If

            Else

                If FileLen(svrPath) > 14000 Then
                    Dim rt2 As DialogResult
                    rt2 = DevExpress.XtraEditors.XtraMessageBox.Show(FilenameQuestionInfo & FilenameQuestionInfo3, FilenameQuestionInfo1 & Text)
                    ImgCl.Image = Nothing
                    ScanDocWIA1 = False
                    svrPath = ""
                    Exit Function

                End If
            End If
#End Region
            ' Reached only after a saved scan passes its size limit.
            ScanDocWIA1 = True
        Catch ex As Exception  '' Error checking
            SendErrorToText(ex, Me)
        End Try
    End Function

#End Region

End Class
