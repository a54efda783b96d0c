' Shows one image at a time in PictureEdit1, taken from a file path, from a database query bound
' to the control, or from rows of a DataTable that the caller hands in. loadimage or loadoldimage
' displays the first file and keeps a copy of the table. SimpleButton1 then steps through that
' table's rows using the shared index i and the flag bool. ShowscannedBosign instead binds the
' control to the PSCANNEDIMAGE column of a query chosen by an option string. Rotate and zoom act
' on whatever image is current, and both close paths reset the row cursor and release the image
' unless boolsignature is True. With Option Compare Text, the Select Case labels and the "" and
' "Y" string comparisons ignore letter case.
Option Compare Text

Imports DevExpress
Imports DevExpress.Data
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraEditors.Controls
Imports System.Drawing
Imports System.Drawing.Drawing2D
Imports System.IO
Imports System.XML


Public Class frmVSign
    Private components As System.ComponentModel.IContainer
    Friend WithEvents PanelControl1 As DevExpress.XtraEditors.PanelControl
    Friend WithEvents PictureEdit1 As DevExpress.XtraEditors.PictureEdit
    Friend WithEvents PanelControl3 As DevExpress.XtraEditors.PanelControl
    Friend WithEvents cmdRotate As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents PanelControl5 As DevExpress.XtraEditors.PanelControl
    Friend WithEvents PanelControl6 As DevExpress.XtraEditors.PanelControl
    Friend WithEvents ZoomTrackBarControl1 As DevExpress.XtraEditors.ZoomTrackBarControl
    Friend WithEvents CmdExit As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents SimpleButton1 As DevExpress.XtraEditors.SimpleButton
    ''' <summary>
    ''' fileinfo holds the last path passed to loadimage or loadoldimage; dt is the caller's table
    ''' as copied by those methods.
    ''' </summary>
    Dim fileinfo As String = ""
    Dim moLdcommFunc As New LDcommonFunctions
    Dim dt As New DataTable
    Dim str As String
    ''' <summary>
    ''' Row cursor for SimpleButton1. It starts at 0, the row assumed to be shown first, and is
    ''' reset to 0 when the form closes.
    ''' </summary>
    Dim i As Integer = 0
    ''' <summary>
    ''' When True, CmdExit and FormClosing leave the current image undisposed.
    ''' </summary>
    Public boolsignature As Boolean = False
    Dim tabname As String = ""
    ''' <summary>
    ''' False until the first SimpleButton1 click advances i past row 0; it stops later clicks from
    ''' advancing twice.
    ''' </summary>
    Dim bool As Boolean = False

    Private Sub frmVSign_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        moLdcommFunc.LD_DisableCloseButton(Me.Handle)

    End Sub

    ''' <summary>
    ''' Displays the file before storing anything, so if Image.FromFile throws, fileinfo, dt and
    ''' tabname keep their earlier values. DataTable.Copy detaches dt from the caller's table.
    ''' </summary>
    Public Function loadimage(ByVal str As String, ByVal dtnew As DataTable, ByVal innertabname As String)
        loadimagefromfile(str)
        fileinfo = str
        dt = dtnew.Copy()
        tabname = innertabname
    End Function

    ''' <summary>
    ''' Same as loadimage, except that tabname keeps whatever value it already had.
    ''' </summary>
    Public Function loadoldimage(ByVal str As String, ByVal dtnew As DataTable)
        loadimagefromfile(str)
        fileinfo = str
        dt = dtnew.Copy()
    End Function

    ''' <summary>
    ''' The new image is assigned before the old one is disposed, so the control never holds a
    ''' disposed image. FromFile keeps the file locked until the image is disposed, and it throws
    ''' for a missing file or an unreadable format.
    ''' </summary>
    Public Function loadimagefromfile(ByVal lcfilepath As String)
        Dim im As Image = System.Drawing.Image.FromFile(lcfilepath)
        Dim oldIm As Image = PictureEdit1.Image
        PictureEdit1.Image = im
        If oldIm IsNot Nothing Then oldIm.Dispose()
    End Function
    ''' <summary>
    ''' Unknown lcOption values do nothing. On a database error the current display is left as it
    ''' was.
    ''' </summary>
    Public Function ShowscannedBosign(ByVal lnclnumber As Integer, ByVal lcOption As String, Optional ByVal bool As Boolean = False)
        Dim lcStr As String = String.Empty
        Dim lcQuery As String
        Dim ltbool As New DataTable
        Select Case lcOption
            Case "BoLDSignature"
                ' Any earlier binding is cleared first, because adding a second binding on
                ' EditValue would throw.
                PictureEdit1.DataBindings.Clear()
                lcQuery = ""
                lcQuery = lcQuery & "SELECT TBLldCLSIGNATURE.NCOMMONCLIENTNUMBER, TBLldCLSIGNATURE.PSCANNEDIMAGE, TBLldCLSIGNATURE.CSIGNATUREIMPORTED, TBLCLMAST.CldSIGNSCANNED "
                lcQuery = lcQuery & "FROM TBLldCLSIGNATURE, TBLCLMAST "
                ' The client number is an Integer, so it is concatenated into the SQL without
                ' quotes.
                lcQuery = lcQuery & "WHERE TBLldCLSIGNATURE.NCOMMONCLIENTNUMBER = " & lnclnumber & " "
                lcQuery = lcQuery & "AND TBLldCLSIGNATURE.NCOMMONCLIENTNUMBER = TBLCLMAST.NCOMMONCLIENTNUMBER "
                ' Rows are returned only when the client master's scanned flag or the signature
                ' row's imported flag is 'Y'.
                lcQuery = lcQuery & "AND (TBLCLMAST.CldSIGNSCANNED = 'Y' OR TBLldCLSIGNATURE.CSIGNATUREIMPORTED = 'Y') "

                ltbool = LD_DataTable(lcQuery, gcUserId, gcUserPass, gcDataString(0), lcStr)
                ' A status starting with "99" means success; otherwise the remaining text is shown
                ' as the error. lcStr must come back with at least two characters for Substring to
                ' work.
                If lcStr.Substring(0, 2) <> "99" Then
                    XtraMessageBox.Show(lcStr.Substring(2), "ZENSATRO - ShowScannedBoSign ", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Exit Function
                Else
                    If NOT IsNothing(ltbool) Then
                        If ltbool.Rows.Count > 0 then
                            ' The binding shows PSCANNEDIMAGE from the table's current row, which
                            ' is the first row.
                            PictureEdit1.DataBindings.Add(New Windows.Forms.Binding("EditValue", ltbool, "PSCANNEDIMAGE"))
                        Else
                            ' With no matching row the bindings are already cleared, so setting
                            ' Image to Nothing blanks the control.
                            PictureEdit1.Image = Nothing
                        End If
                    End If
                    ltbool = Nothing
                End If

            Case "BoCdslSignature"
                ' Runs only when the global CDSL setting is "Y". Otherwise the earlier picture and
                ' binding stay in place.
                If gcCdslconnection = "Y" Then
                    PictureEdit1.DataBindings.Clear()
                    lcQuery = ""
                    lcQuery = lcQuery & "SELECT TBLCDSLCLSIGNATURE.NCOMMONCLIENTNUMBER, TBLCDSLCLSIGNATURE.PSCANNEDIMAGE, TBLCDSLCLSIGNATURE.CSIGNATUREIMPORTED, TBLCLMAST.CCDSLSIGNSCANNED "
                    lcQuery = lcQuery & "FROM TBLCDSLCLSIGNATURE, TBLCLMAST "
                    lcQuery = lcQuery & "WHERE TBLCDSLCLSIGNATURE.NCOMMONCLIENTNUMBER = " & lnclnumber & " "
                    lcQuery = lcQuery & "AND TBLCDSLCLSIGNATURE.NCOMMONCLIENTNUMBER = TBLCLMAST.NCOMMONCLIENTNUMBER "
                    lcQuery = lcQuery & "AND (TBLCLMAST.CCDSLSIGNSCANNED = 'Y' OR TBLCDSLCLSIGNATURE.CSIGNATUREIMPORTED = 'Y') "

                    ltbool = LD_DataTable(lcQuery, gcUserId, gcUserPass, gcDataString(0), lcStr)
                    If lcStr.Substring(0, 2) <> "99" Then
                        XtraMessageBox.Show(lcStr.Substring(2), "ZENSATRO -  ShowScannedBoSign ", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Exit Function
                    Else
                        If NOT IsNothing(ltbool) Then
                            If ltbool.Rows.Count > 0 then
                                PictureEdit1.DataBindings.Add(New Windows.Forms.Binding("EditValue", ltbool, "PSCANNEDIMAGE"))
                            Else
                                PictureEdit1.Image = Nothing
                            End If
                        End If
                    End If
                End If

            Case "BoNsdlSignature"
                ' Runs only when the global NSDL setting is "Y". This query checks CSIGNIMPORTED
                ' rather than CSIGNATUREIMPORTED.
                If gcNsdlconnection = "Y" Then

                    PictureEdit1.DataBindings.Clear()
                    lcQuery = ""
                    lcQuery = lcQuery & "SELECT TBLNSDLCLSIGNATURE.PSCANNEDIMAGE,TBLNSDLCLSIGNATURE.CSIGNIMPORTED,TBLCLMAST.CNSDLSIGNSCANNED "
                    lcQuery = lcQuery & "FROM TBLNSDLCLSIGNATURE, TBLCLMAST "
                    lcQuery = lcQuery & "WHERE TBLNSDLCLSIGNATURE.NCOMMONCLIENTNUMBER = " & lnclnumber & " "
                    lcQuery = lcQuery & "AND TBLNSDLCLSIGNATURE.NCOMMONCLIENTNUMBER = TBLCLMAST.NCOMMONCLIENTNUMBER "
                    lcQuery = lcQuery & "AND (TBLCLMAST.CNSDLSIGNSCANNED = 'Y' OR TBLNSDLCLSIGNATURE.CSIGNIMPORTED = 'Y') "

                    ltbool = LD_DataTable(lcQuery, gcUserId, gcUserPass, gcDataString(0), lcStr)
                    If lcStr.Substring(0, 2) <> "99" Then
                        XtraMessageBox.Show(lcStr.Substring(2), "ZENSATRO -  ShowScannedBoSign ", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Exit Function
                    Else
                        If NOT IsNothing(ltbool) Then
                            If ltbool.Rows.Count > 0 then
                                PictureEdit1.DataBindings.Add(New Windows.Forms.Binding("EditValue", ltbool, "PSCANNEDIMAGE"))
                            Else
                                PictureEdit1.Image = Nothing
                            End If
                        End If
                    End If
                End If
        End Select

    End Function

    Private Sub PictureEdit1_EditValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureEdit1.EditValueChanged

    End Sub

    ''' <summary>
    ''' RotateFlip turns the current image 90 degrees clockwise in place. Assigning it back makes
    ''' the control redraw. Errors go to CatchOperations.
    ''' </summary>
    Private Sub SimpleButton2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdRotate.Click
        Try
            Dim img As Image
            img = PictureEdit1.Image
            If (img Is Nothing) Then
            Else
                img.RotateFlip(RotateFlipType.Rotate90FlipNone)
                PictureEdit1.Image = img
            End If
        Catch ex As Exception
            Dim enmsg As Object = ex
            Call CatchOperations(enmsg, Me)
        End Try
    End Sub

    Private Sub ZoomTrackBarControl1_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ZoomTrackBarControl1.ValueChanged
        ' The track bar value is scaled by ten, so 10 gives 100% and 25 gives 250%.
        PictureEdit1.Properties.ZoomPercent = ZoomTrackBarControl1.Value * 10
    End Sub

    Private Sub frmVSign_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        ' Resetting i and bool makes the next paging session start again from row 0.
        i = 0
        bool = False
        If boolsignature = True Then
            Exit Sub
        End If
        If PictureEdit1.Image Is Nothing Then
        Else
            PictureEdit1.Image.Dispose()
            PictureEdit1.Image = Nothing
        End If

    End Sub

    Private Sub CmdExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdExit.Click
        i = 0
        bool = False
        ' Close raises FormClosing, which runs the same reset. On the normal path it then finds
        ' Image already Nothing.
        If boolsignature = True Then
            Me.Close()
            Exit Sub
        End If
        If PictureEdit1.Image Is Nothing Then
        Else
            PictureEdit1.Image.Dispose()
            PictureEdit1.Image = Nothing
        End If

        Me.Close()
    End Sub


    ''' <summary>
    ''' Trace with three rows: the first click moves i from 0 to 1, shows row 1 and leaves i at 2.
    ''' The next click shows row 2 and wraps i to 0. The one after shows row 0 and sets i to 1.
    ''' Tables with zero or one row do nothing.
    ''' </summary>
    Private Sub SimpleButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SimpleButton1.Click
        If dt.Rows.Count > 1 Then

            ' The increment happens only once, to skip row 0, which loadimage or loadoldimage
            ' already displayed.
            If bool = False Then
                i = i + 1
            End If


            ' Once bool is set, i stays between 0 and Count - 1, so this check only stops rows
            ' from being shown if the table has fewer rows than i.
            If i < dt.Rows.Count Then

                bool = True
                ''Form Image

                If dt.Rows(i)("ImagepathForm").ToString.Trim <> "" Then
                    str = dt.Rows(i)("ImagepathForm").ToString.Trim
                    If str <> "" Then
                        Dim oldIm As Image = PictureEdit1.Image
                        ' The control is cleared before the old image is disposed, so it never
                        ' paints a disposed image.
                        PictureEdit1.Image = Nothing
                        If oldIm IsNot Nothing Then oldIm.Dispose()
                        Dim im As Image = System.Drawing.Image.FromFile(str)
                        PictureEdit1.Image = im
                    End If
                End If
                ''Documents Image

                If dt.Rows(i)("ImagepathDoc").ToString.Trim <> "" Then
                    str = dt.Rows(i)("ImagepathDoc").ToString.Trim
                    If str <> "" Then
                        Dim oldIm As Image = PictureEdit1.Image
                        PictureEdit1.Image = Nothing
                        If oldIm IsNot Nothing Then oldIm.Dispose()
                        Dim im As Image = System.Drawing.Image.FromFile(str)
                        PictureEdit1.Image = im

                    End If

                End If

                ' Wraps i back to the first row after the last one is shown.
                If i = dt.Rows.Count - 1 Then
                    i = 0
                Else
                    i = i + 1
                End If

            End If
        End If
    End Sub


End Class
