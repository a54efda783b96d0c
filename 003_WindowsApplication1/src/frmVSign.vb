' Shows one image at a time in PictureEdit1 and lets the user rotate, zoom and step through
' several images. Callers either pass a file path plus a DataTable of image rows (loadimage,
' loadoldimage) or call ShowscannedBosign, which binds image bytes read from the database for a
' number and a category. The copied table, irow and imagenotclickfir are shared with
' SimpleButton1, which loads the files named in each row in turn. Closing disposes the shown image
' unless boolsignature is True. Option Compare Text makes every string comparison here
' case-insensitive, so "customer", "p" or "ok" also match.
Option Compare Text

Imports CCMService.Common
Imports DevExpress.XtraNavBar
Imports TORVEDOR.com.garrovik.database
Imports DevExpress.XtraPdfViewer.Commands
Imports DevExpress.XtraBars
Imports DevExpress.XtraEditors
Imports System.Text.Encoding

Imports DevExpress.XtraPrinting
Imports DevExpress.Pdf

Public Class frmVSign


    ''' <summary>
    ''' Path of the image last loaded by loadimage or loadoldimage. Their parameters are also named
    ''' str, so they must write Me.str to reach this field.
    ''' </summary>
    Dim str$ = ""
    Dim lclscommonfunctions As New LDcommonFunctions
    ''' <summary>
    ''' Form-level copy of the caller's rows, read by SimpleButton1. ShowscannedBosign declares its
    ''' own local dt, so it never changes this table.
    ''' </summary>
    Dim dt As New DataTable
    Dim lcfilepath2 As String
    ''' <summary>
    ''' Index of the row SimpleButton1 shows next. imagenotclickfir records whether a row has been
    ''' shown since the last reset, and both are reset when the form closes.
    ''' </summary>
    Dim irow As Integer = 0
    ''' <summary>
    ''' When True, closing the form leaves the displayed image undisposed.
    ''' </summary>
    Public boolsignature As Boolean = False
    Dim lcinnertabname As String = ""
    Dim imagenotclickfir As Boolean = False
    Private Sub frmVSign_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        lclscommonfunctions.LD_DisableCloseButton(Me.Handle)

    End Sub

    ''' <summary>
    ''' Loads the file, puts it in the control and disposes the previous image. It stores the path
    ''' and a copy of the table, so later edits to the caller's table do not affect stepping. It
    ''' also keeps innertabname.
    ''' </summary>
    Function loadimage(ByVal str As String, dtnew As DataTable, ByVal innertabname As String)
        Dim img As Image = Image.FromFile(str)
        Dim oldimg As Image = Me.PictureEdit1.Image
        Me.PictureEdit1.Image = img
        ' The reference check stops the method from disposing the image it has just displayed.
        ' Disposing the old one releases the file that Image.FromFile keeps locked.
        If oldimg IsNot Nothing AndAlso oldimg IsNot img Then oldimg.Dispose()
        Me.str = str
        dt = dtnew.Copy

        lcinnertabname = innertabname

    End Function

    ''' <summary>
    ''' Same as loadimage, except that lcinnertabname is left unchanged.
    ''' </summary>
    Function loadoldimage(ByVal str As String, dtnew As DataTable)
        Dim img As Image = Image.FromFile(str)
        Dim oldimg As Image = Me.PictureEdit1.Image
        Me.PictureEdit1.Image = img
        If oldimg IsNot Nothing AndAlso oldimg IsNot img Then oldimg.Dispose()
        Me.str = str
        dt = dtnew.Copy

    End Function
    ''' <summary>
    ''' Replaces only the picture. str and dt stay as they were, so SimpleButton1 keeps stepping
    ''' through the earlier table.
    ''' </summary>
    Function loadimagefromfile(ByVal lcfilepath As String)
        Dim img As Image = Image.FromFile(lcfilepath)
        Dim oldimg As Image = Me.PictureEdit1.Image
        Me.PictureEdit1.Image = img
        If oldimg IsNot Nothing AndAlso oldimg IsNot img Then oldimg.Dispose()
    End Function
    ''' <summary>
    ''' lcOption picks the image code. "Customer" always queries CS. "AccountHolder" queries AH only
    ''' when gLDBOOLAH is "T", and "Repay" queries RP only when gLDBOORP is "T". Any other value
    ''' does nothing. Only active rows with non-null image data are selected.
    ''' </summary>
    Public Function ShowscannedBosign(ByVal lnclnumber As Integer, ByVal lcOption As String, Optional ByVal bool As Boolean = False)
        Dim lcerrormessage$ = String.Empty
        Dim sqlstr$
        Dim dt As New DataTable

        Select Case lcOption
            Case "Customer"

                ' An earlier binding on EditValue must be cleared first, because adding a second
                ' binding for the same property throws.
                Me.PictureEdit1.DataBindings.Clear()
                sqlstr = ""
                sqlstr = sqlstr & vbCrLf & "SELECT ldn_imagedata"
                sqlstr = sqlstr & vbCrLf & " FROM tp_ldnl_ld_indim_dtls"
                sqlstr += vbCrLf + " where ldn_imagecode='CS' and  ldn_CatNo = '"
                ' The number is written as quoted text, so 1234 gives ldn_CatNo = '1234'.
                sqlstr += CType(lnclnumber, String) + "'"
                sqlstr = sqlstr & vbCrLf & " AND ldn_imagedata IS NOT NULL AND ldn_imageactive = 1 "
                sqlstr = sqlstr & vbCrLf & " ORDER BY ldn_centerno, ldn_ecssubno, ldn_imagecode, ldn_imgno"
                ' In mode "P" a random suffix is appended and the text goes through EncryptSql
                ' before it is sent. The text is logged both before and after encryption.
                If CommonVariable.gLDORAMS_LIVE_TEST_SWITCH = "P" Then
                    CommonVariable.gLD_ENCRYPTION_RANDOM_RND = CStr(VBMath.Rnd())
                    sqlstr = sqlstr & " and propkey=' " & CommonVariable.gLD_ENCRYPTION_RANDOM_RND
                    Logger.WriteLog(LogCategory.Trace, "frmVSign ShowscannedBosign path>" + sqlstr)
                    sqlstr = CommonCryptoEngine.EncryptSql(sqlstr, "<SQL_ENCRYPTION_KEY>")
                    Logger.WriteLog(LogCategory.Trace, "Sql Path: " + sqlstr)

                End If

                ' fillintotable reports its status through lcerrormessage. The first two
                ' characters are "OK" on success, and otherwise the message text follows a
                ' two-character prefix. The Substring calls need at least two characters.
                dt = fillintotable(("" & sqlstr & ""), CommonVariable.gLDDBTYPE, CommonVariable.gLDGLOBALCONNECSTRING, CommonVariable.gLDBACKENDPATH(0), lcerrormessage, CommonVariable.gLDORAMS_LIVE_TEST_SWITCH)

                If lcerrormessage.Substring(0, 2) = "OK" Then
                    If Not dt Is Nothing Then
                        If dt.Rows.Count > 0 Then
                            ' The binding shows the image bytes of the table's current row, which
                            ' is the first row in the given ORDER BY.
                            Me.PictureEdit1.DataBindings.Add(New Binding("EditValue", dt, "ldn_imagedata"))
                        Else
                            ' An empty result clears the picture instead of keeping the previous
                            ' image.
                            Me.PictureEdit1.Image = Nothing
                        End If
                    End If
                    ' Only this branch drops the local reference. The binding still holds the
                    ' table, so the displayed image stays.
                    dt = Nothing
                Else
                    XtraMessageBox.Show(lcerrormessage.Substring(2), "Reminder", MessageBoxButtons.OK, MessageBoxIcon.Error)

                End If

            Case "AccountHolder"
                If CommonVariable.gLDBOOLAH = "T" Then
                    Me.PictureEdit1.DataBindings.Clear()
                    sqlstr = ""
                    sqlstr = sqlstr & vbCrLf & "SELECT ldn_imagedata"
                    sqlstr = sqlstr & vbCrLf & " FROM tp_ldnl_ld_indim_dtls"
                    sqlstr += vbCrLf + " where ldn_imagecode='AH' and  ldn_CatNo = '"
                    sqlstr += CType(lnclnumber, String) + "'"
                    sqlstr = sqlstr & vbCrLf & " AND ldn_imagedata IS NOT NULL AND ldn_imageactive = 1 "
                    sqlstr = sqlstr & vbCrLf & " ORDER BY ldn_centerno, ldn_ecssubno, ldn_imagecode, ldn_imgno"
                    If CommonVariable.gLDORAMS_LIVE_TEST_SWITCH = "P" Then
                        CommonVariable.gLD_ENCRYPTION_RANDOM_RND = CStr(VBMath.Rnd())
                        sqlstr = sqlstr & " and propkey=' " & CommonVariable.gLD_ENCRYPTION_RANDOM_RND
                        Logger.WriteLog(LogCategory.Trace, "frmVSign ShowscannedBosign path>" + sqlstr)
                        sqlstr = CommonCryptoEngine.EncryptSql(sqlstr, "<SQL_ENCRYPTION_KEY>")
                        Logger.WriteLog(LogCategory.Trace, "Sql Path: " + sqlstr)

                    End If

                    dt = fillintotable(("" & sqlstr & ""), CommonVariable.gLDDBTYPE, CommonVariable.gLDGLOBALCONNECSTRING, CommonVariable.gLDBACKENDPATH(0), lcerrormessage, CommonVariable.gLDORAMS_LIVE_TEST_SWITCH)

                    If lcerrormessage.Substring(0, 2) = "OK" Then
                        If Not dt Is Nothing Then
                            If dt.Rows.Count > 0 Then
                                Me.PictureEdit1.DataBindings.Add(New Binding("EditValue", dt, "ldn_imagedata"))
                            Else
                                Me.PictureEdit1.Image = Nothing
                            End If
                        End If
                    Else
                        ' Same failure handling as the Customer case, but with the caption "Error"
                        ' instead of "Reminder".
                        XtraMessageBox.Show(lcerrormessage.Substring(2), "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)

                    End If
                End If
            Case "Repay"
                If CommonVariable.gLDBOORP = "T" Then
                    Me.PictureEdit1.DataBindings.Clear()
                    sqlstr = ""
                    sqlstr = sqlstr & vbCrLf & "SELECT ldn_imagedata"
                    sqlstr = sqlstr & vbCrLf & " FROM tp_ldnl_ld_indim_dtls"
                    sqlstr += vbCrLf + " where ldn_imagecode='RP' and  ldn_CatNo = '"
                    sqlstr += CType(lnclnumber, String) + "'"
                    sqlstr = sqlstr & vbCrLf & " AND ldn_imagedata IS NOT NULL AND ldn_imageactive = 1 "
                    sqlstr = sqlstr & vbCrLf & " ORDER BY ldn_centerno, ldn_ecssubno, ldn_imagecode, ldn_imgno"
                    If CommonVariable.gLDORAMS_LIVE_TEST_SWITCH = "P" Then
                        CommonVariable.gLD_ENCRYPTION_RANDOM_RND = CStr(VBMath.Rnd())
                        sqlstr = sqlstr & " and propkey=' " & CommonVariable.gLD_ENCRYPTION_RANDOM_RND
                        Logger.WriteLog(LogCategory.Trace, "frmVSign ShowscannedBosign path>" + sqlstr)
                        sqlstr = CommonCryptoEngine.EncryptSql(sqlstr, "<SQL_ENCRYPTION_KEY>")
                        Logger.WriteLog(LogCategory.Trace, "Sql Path: " + sqlstr)

                    End If

                    dt = fillintotable(("" & sqlstr & ""), CommonVariable.gLDDBTYPE, CommonVariable.gLDGLOBALCONNECSTRING, CommonVariable.gLDBACKENDPATH(0), lcerrormessage, CommonVariable.gLDORAMS_LIVE_TEST_SWITCH)

                    If lcerrormessage.Substring(0, 2) = "OK" Then
                        If Not dt Is Nothing Then
                            If dt.Rows.Count > 0 Then
                                Me.PictureEdit1.DataBindings.Add(New Binding("EditValue", dt, "ldn_imagedata"))
                            Else
                                Me.PictureEdit1.Image = Nothing
                            End If

                        End If
                    Else
                        XtraMessageBox.Show(lcerrormessage.Substring(2), "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)

                    End If
                End If
        End Select


    End Function


    Private Sub PictureEdit1_EditValueChanged(sender As Object, e As EventArgs) Handles PictureEdit1.EditValueChanged

    End Sub

    Private Sub cmdRotate_Click(sender As Object, e As EventArgs) Handles cmdRotate.Click

        Try

            If PictureEdit1.Image Is Nothing Then

            Else
                ' RotateFlip changes the bitmap in place. Assigning it back to Image makes the
                ' control redraw it.
                PictureEdit1.Image.RotateFlip(RotateFlipType.Rotate90FlipNone)
                Me.PictureEdit1.Image = PictureEdit1.Image


            End If
        Catch ex As Exception
            LDMsgBox(ex, Me)

        End Try
    End Sub

    Private Sub ZoomTrackBarControl1_ValueChanged(sender As Object, e As EventArgs) Handles ZoomTrackBarControl1.ValueChanged
        ' Each trackbar step is ten percent, so a value of 15 gives a zoom of 150 percent.
        PictureEdit1.Properties.ZoomPercent = ZoomTrackBarControl1.Value * 10
    End Sub

    Private Sub frmVSign_FormClosing(sender As Object, e As FormClosingEventArgs) Handles MyBase.FormClosing
        ' Resets the stepping state so the next use of the form starts counting again.
        irow = 0
        imagenotclickfir = False
        If boolsignature = True Then
        Else
            If PictureEdit1.Image Is Nothing Then
            Else
                Me.PictureEdit1.Image.Dispose()
                Me.PictureEdit1.Image = Nothing
            End If
        End If
    End Sub

    Private Sub CmdExit_Click(sender As Object, e As EventArgs) Handles CmdExit.Click
        ' Does the same cleanup as FormClosing. The Close call then raises FormClosing, which
        ' finds Image already Nothing and skips a second dispose.
        irow = 0
        imagenotclickfir = False
        If boolsignature = True Then
            Me.Close()
        Else
            If PictureEdit1.Image Is Nothing Then
            Else
                Me.PictureEdit1.Image.Dispose()
                Me.PictureEdit1.Image = Nothing
            End If
            Me.Close()
        End If

    End Sub

    ''' <summary>
    ''' Steps through the rows. Take 3 rows and a fresh state: the first click moves irow to 1,
    ''' shows row 1 and sets irow to 2. The next click shows row 2 and wraps irow to 0. The one
    ''' after shows row 0. With one row or none, nothing happens.
    ''' </summary>
    Private Sub SimpleButton1_Click(sender As Object, e As EventArgs) Handles SimpleButton1.Click
        If dt.Rows.Count > 1 Then
            If Not imagenotclickfir Then
                irow = irow + 1
            End If

            If irow < dt.Rows.Count Then
                imagenotclickfir = True
                Dim img As Image
                ' Each non-blank path column is loaded in turn. When both are filled, the
                ' ldn_cmimageid file replaces the ldn_imageid one and is what the user sees.
                If dt.Rows(irow).Item("ldn_imageid").ToString.Trim <> "" Then
                    lcfilepath2 = dt.Rows(irow).Item("ldn_imageid").ToString.Trim
                    If lcfilepath2 <> "" Then
                        ' The previous image is disposed before loading the next so its file lock
                        ' is released.
                        If PictureEdit1.Image IsNot Nothing Then PictureEdit1.Image.Dispose()
                        PictureEdit1.Image = Nothing
                        img = Image.FromFile(lcfilepath2)
                        Me.PictureEdit1.Image = img


                    End If

                End If

                If dt.Rows(irow).Item("ldn_cmimageid").ToString.Trim <> "" Then
                    lcfilepath2 = dt.Rows(irow).Item("ldn_cmimageid").ToString.Trim
                    If lcfilepath2 <> "" Then
                        If PictureEdit1.Image IsNot Nothing Then PictureEdit1.Image.Dispose()
                        PictureEdit1.Image = Nothing
                        img = Image.FromFile(lcfilepath2)
                        Me.PictureEdit1.Image = img


                    End If


                End If

                ' After the last row, irow wraps to 0 so the next click shows the first row again.
                If irow = dt.Rows.Count - 1 Then

                    irow = 0
                Else

                    irow = irow + 1

                End If


            End If


        End If
    End Sub
End Class
