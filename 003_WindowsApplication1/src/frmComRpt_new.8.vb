' Supports a report form: it fills lookup combos through a helper, loads a logo image from the
' database into a report's watermark before previewing it, opens a material search dialog, and
' validates the from and to date editors. The logo path reads one row from reports_data_vcmas,
' writes the bytes to a temporary file beside the executable, and deletes that file once the image
' is loaded. Both date handlers use validdata and keep focus on an editor while it reports a
' message. Option Compare Text makes string comparisons in this file case-insensitive, so "cv"
' matches "CV" and "garsatro" passes the server check.
Option Compare Text

Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.Utils

Imports DevExpress.XtraPrinting
Imports DevExpress.XtraPrinting.Drawing
Imports System.Drawing.Imaging



Imports DevExpress.XtraReports.UI
Imports DevExpress.XtraReports.Parameters

Imports System.IO
Imports DevExpress.XtraPdfViewer.Commands
Imports System.Drawing.Text
Imports DevExpress.XtraRichEdit.Fields
Imports CCMService.Common
Imports DevExpress.DataAccess.Native.Web
Imports System.ComponentModel

Partial Public Class frmComRpt_new
    Inherits DevExpress.XtraEditors.XtraForm

    Public Function datafill(ByRef data_name As Object, ByVal data_text As String, ByVal field_name As String, ByVal moreport As Object, ByVal moData As DataTable, Optional ByVal motype As String = " ")
        ' The combo_fill call depends on motype: "CV" passes "NAME" as a fourth argument, while
        ' "CI" and any other value, including the default single space, use the three-argument
        ' call.
        If motype = "CV" Then
            data_name.FillHelper.combo_fill(data_text, moData, field_name, "NAME")
        ElseIf motype = "CI" Then
            data_name.FillHelper.combo_fill(data_text, moData, field_name)
        Else
            data_name.FillHelper.combo_fill(data_text, moData, field_name)
        End If
    End Function

    Private Sub MainlogomanlyRpt_patch_pcb(ByVal r As DevExpress.XtraReports.UI.XtraReport)


        Try
            Dim dttopic As New DataTable
            Dim strtopic As String = ""
            Dim wrtTopic As String = ""
            ' Opening with FileMode.Create and closing at once leaves an empty pcbrpt_logo.gif,
            ' truncating any earlier copy.
            Dim fs As New System.IO.FileStream(EXEpath & "\pcbrpt_logo.gif", IO.FileMode.Create, System.IO.FileAccess.Write)
            fs.Close()

            strtopic = ""
            strtopic += "select Pcb_TempCorten_RptLtr_LogoImg from reports_data_vcmas where rptid='0' AND doc_id='0' "
            ' For this server id the query gets a random trailing SQL comment, so its text varies
            ' between calls, and is then encrypted before GetDT; the plain and encrypted text are
            ' both logged at level 5.
            If serverid = "GARSATRO" Then
                strRandom = Rnd()
                strtopic = strtopic & " -- " & strRandom
                CCMService.Common.Logger.WriteLog(5, "strtopic : " & strtopic)
                strtopic = CommonCryptoEngine.EncryptSql(strtopic, "SQL_ENCRYPTION_KEY_PLACEHOLDER")
                CCMService.Common.Logger.WriteLog(5, "Ency strtopic : " & strtopic)
            End If
            dttopic = clsMasFunc.GetDT(strtopic, servername, databasename, companycode(0), wrtTopic, serverid)
            If dttopic.Rows.Count > 0 Then
                ' The watermark and CreateDocument are applied only when a row exists and its
                ' image is not null; otherwise the preview opens without a watermark.
                If Not IsDBNull(dttopic.Rows(0)("Pcb_TempCorten_RptLtr_LogoImg")) = True Then
                    Dim Wb() As Byte = dttopic.Rows(0)("Pcb_TempCorten_RptLtr_LogoImg")
                    fs = New System.IO.FileStream(EXEpath & "\pcbrpt_logo.gif", IO.FileMode.OpenOrCreate, System.IO.FileAccess.Write)
                    fs.Write(Wb, 0, Wb.Length)
                    fs.Close()
                    Dim iSpath As String = EXEpath & "\pcbrpt_logo.gif"
                    ' The image is built from the in-memory bytes rather than from the file, so
                    ' the file can be deleted right after.
                    r.Watermark.Image = System.Drawing.Image.FromStream(New System.IO.MemoryStream(Wb))
                    If System.IO.File.Exists(iSpath) = True Then
                        Kill(iSpath)
                    End If
                    r.CreateDocument()
                End If
            End If
            ' The preview runs whether or not a logo was found; an exception anywhere above skips
            ' it and is logged instead.
            r.ShowPreview()

        Catch ex As Exception
            logtxtbox(ex, Me)
        End Try

    End Sub

    Public Sub frmsearch(ByVal cfld)
        Try
            Using svSearch As New frmCommonSearch
            Dim wsearchval As String = ""
            With svSearch
                .Text = "Material details"
                .StartPosition = FormStartPosition.CenterParent
                .SearchSQL = wsearchval
                .ctxtSreachText.Text.ToUpper()

                ' Both dialog results fall through, and only a blank ResultList ends the method
                ' early.
                Select Case .ShowDialog
                    Case DialogResult.OK
                    Case DialogResult.Cancel
                End Select
                If .ResultList.Trim = "" Then
                    Exit Sub
                End If
                Dim aftersplit() As String
                ' Result fields are separated by the ¥ character.
                aftersplit = .ResultList.Split("¥")
                Dim strPos As Integer
                strPos = .Position
            End With
            End Using
        Catch ex As Exception
            logtxtbox(ex, Me)
        End Try
    End Sub


    Private Sub ddpFromdate_Validating(sender As Object, e As CancelEventArgs) Handles ddpFromdate.Validating

        Dim actMsg As String = ""
        Try
            ' A non-empty message from validdata appears as the editor's error text at the bottom
            ' right and cancels validation, which keeps focus on the date.
            actMsg = validdata(ddpFromdate, actMsg)
            If actMsg.Trim = "" Then
                e.Cancel = False
            Else
                Me.ddpFromdate.ErrorIconAlignment = System.Windows.Forms.ErrorIconAlignment.BottomRight
                Me.ddpFromdate.ErrorText = actMsg.Trim
                e.Cancel = True
                Me.ddpFromdate.Focus()
            End If

            ' Validation is also cancelled when IsDate rejects the editor's DateTime, even if
            ' validdata returned no message.
            If IsDate(ddpFromdate.DateTime) = False Then
                e.Cancel = True
                Me.ddpFromdate.Focus()
            End If
        Catch ex As Exception
            logtxtbox(ex, Me)
        End Try
    End Sub


    ''' <summary>
    ''' Follows the same rules as the from-date handler, without the extra IsDate check.
    ''' </summary>
    Private Sub ddpTodate_Validating(sender As Object, e As CancelEventArgs) Handles ddpTodate.Validating
        Try
            Dim actMsg As String = ""
            actMsg = validdata(ddpTodate, actMsg)
            If actMsg.Trim = "" Then
                e.Cancel = False
            Else
                Me.ddpTodate.ErrorIconAlignment = System.Windows.Forms.ErrorIconAlignment.BottomRight
                Me.ddpTodate.ErrorText = actMsg.Trim
                e.Cancel = True
                Me.ddpTodate.Focus()
            End If
        Catch ex As Exception
            logtxtbox(ex, Me)
        End Try
    End Sub

End Class
