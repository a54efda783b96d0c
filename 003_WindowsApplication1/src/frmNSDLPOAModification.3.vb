' Handles a request to transmit NSDL POA details for the current client, and offers keyboard
' shortcuts for closing the form and searching for a client. On a Yes answer, grid rows are
' written as pipe-delimited records to a file under gebatpath. That file name and key=value
' settings from the form's controls go to ldmultidp.cdsl_brokerhouse_transmission, whose reply
' starts with a two-character status code. After a successful transmission or a Cancel answer, the
' form is locked, the Save menu item is disabled and the client's details are reloaded. Option
' Compare Text makes every string comparison here case-insensitive.
Option Compare Text
Imports System.Data.OleDb
Imports System.IO
Imports System.Windows.Forms.LinkLabel
Imports CCMService.Entity
Imports System.Drawing.Printing
Imports System.Linq
Imports DevExpress
Imports DevExpress.XtraEditors
Imports DevExpress.XtraPrinting
Imports CCMService.Common
Imports System.ServiceModel
Imports System.IO.Compression
Partial Public Class frmNSDLPOAModification
    Inherits DevExpress.XtraEditors.XtraForm
#Disable Warning BC42105 ' Function doesn't return a value on all code paths
#Disable Warning BC42105 ' Function doesn't return a value on all code paths

    ''' <summary>
    ''' Holds "NSDLPOA" after a No answer or "CANCEL" after a Cancel answer, and is sent as
    ''' Request_Type on the next Yes in this form instance.
    ''' </summary>
    Private mbsebreqtype As String
    Private gerrorfilename As String
    Private mcurrentclientcode As String
    Private mcommon As LDcommonFunctions

    ''' <summary>
    ''' Runs on the TransmitRequested event; every failure, including a malformed reply, ends in the
    ''' Catch block.
    ''' </summary>
    Private Sub FrmRateSetting_Shown() Handles Me.TransmitRequested
        Try
            Dim mComex As String = ""
            Dim Mresponses As String
            Dim Requestid As String = ""
            Dim filename As String = "", filecontent As String
            Dim writer As StreamWriter
            Mresponses = XtraMessageBox.Show("Do You Want Files to be Generated for transmission to NSDL", "From " & Me.Text, MessageBoxButtons.YesNoCancel)
            ' The reply is compared by its DialogResult value: 6 is Yes, 7 is No and 2 is Cancel.
            If Mresponses = 6 Then
                ' The HH format is 24-hour, so runs at the same clock time in the morning and the
                ' evening produce different names. With append set to False, a file of the same
                ' name is overwritten.
                filename = "POAvideo" & Now.ToString("ddMMyyyyHHmm") & Requestid
                ' gebatpath is joined to the name by plain concatenation, so it must already end
                ' with a path separator.
                writer = New StreamWriter(gebatpath & filename, False, System.Text.Encoding.Default)
                ' The Finally block closes the writer even if reading the grid throws, so the file
                ' is flushed before the existence check below.
                Try
                ' Commits any cell still being edited, so a value that is still being typed is
                ' included in the output.
                grvwnsdlpoadet.CloseEditor()
                Dim blnyn As Boolean = grvwnsdlpoadet.ValidateEditor()
                With grvwnsdlpoadet
                    For i = 0 To .RowCount - 1
                        ' Rows are read in grid order and the loop stops at the first row with a
                        ' blank client code or first holder name, so later rows are not written
                        ' even if they are filled.
                        If .GetRowCellValue(i, "nsdlpoadtlclientcode").ToString.Trim = "" Then Exit For
                        If .GetRowCellValue(i, "nsdlpoadtlfirstholdername").ToString.Trim = "" Then Exit For
                        filecontent = ""
                        ' Each record holds ten fields and nine pipes: code, holder, PAN, broker
                        ' account, POA type, executant, executant status, then holder and PAN
                        ' again, then the child flag.
                        filecontent = filecontent & .GetRowCellValue(i, "nsdlpoadtlclientcode") + "|"
                        filecontent = filecontent & .GetRowCellValue(i, "nsdlpoadtlfirstholdername") + "|"
                        filecontent = filecontent & .GetRowCellValue(i, "nsdlpoadtlclientpan") + "|"
                        filecontent = filecontent & .GetRowCellValue(i, "clibrokeraccountid") + "|"
                        filecontent = filecontent & .GetRowCellValue(i, "nsdlpoadtlpoatype") + "|"
                        filecontent = filecontent & .GetRowCellValue(i, "nsdlpoadtlpoaexecutant") + "|"
                        filecontent = filecontent & .GetRowCellValue(i, "nsdlpoadtlpoaexecutantstatus") + "|"
                        filecontent = filecontent & .GetRowCellValue(i, "nsdlpoadtlfirstholdername") + "|"
                        filecontent = filecontent & .GetRowCellValue(i, "nsdlpoadtlclientpan") + "|"
                        Dim ChildStatus As String = ""
                        ' For example, a DBNull or 0 in chilstatus gives "N", and 1 gives "Y".
                        If IsDBNull(.GetRowCellValue(i, "chilstatus")) Then
                            ChildStatus = "N"
                        ElseIf .GetRowCellValue(i, "chilstatus") = 0 Then
                            ChildStatus = "N"
                        Else
                            ChildStatus = "Y"
                        End If
                        filecontent = filecontent + ChildStatus

                        writer.WriteLine(filecontent)
                    Next
                End With
                writer.WriteLine("")
                Finally
                writer.Close()
                End Try
                ' If the file cannot be found, the method exits silently and skips both the
                ' transmission and the form reset.
                If LDModule.gfileexists(gebatpath, filename) = False Then Exit Sub
                ' The list begins with the "NSDL" marker. Path carries only the bare file name,
                ' without gebatpath.
                Dim lsfilelist As New ArrayList
                With lsfilelist
                    .Add("NSDL")
                    .Add("Request_Type=" & mbsebreqtype)
                    .Add("Path=" & filename)
                    .Add("Filename=" & gdftfilename)
                    .Add("Allow_EDIT=" & IIf(chkAllowEdit.Checked, "Y", "N"))
                    .Add("OrderID=" & CStr(gmclientcode))
                    .Add("Error_Log_File_Name=" & gerrorfilename)
                    .Add("SMS_No=" & ctxtNSDLMobile.Text)
                    .Add("EMail=" & ctxtNSDLEmail.Text)
                    .Add("NSDL_SMS_FLAG=" & IIf(chkNSDLSMSFlag.Checked, "Y", "N"))
                    .Add("NSDL_EMAIL_FAM_FLAG=" & IIf(chknsdlemailfamflag.Checked, "Y", "N"))
                    .Add("NSDL_Mob_FAM_FLAG=" & IIf(chkNSDLMobFamFlag.Checked, "Y", "N"))
                End With

                Dim mbhresponse As String = ldmultidp.cdsl_brokerhouse_transmission("NSDLPOA", lsfilelist, gServerip, gUserName, gGetPass(0), 1)
                WaitForm.Instance.mstop = False
                ' A reply shorter than two characters makes Substring throw, which the outer Catch
                ' handles. On failure the form is left as it was.
                If Not mbhresponse.Substring(0, 2) = "00" Then
                    Dim abres As DialogResult = XtraMessageBox.Show(mbhresponse.Substring(2), "From " & Me.Text, MessageBoxButtons.OK)
                    Exit Sub
                Else
                    Dim abres As DialogResult = XtraMessageBox.Show(mbhresponse.Substring(2), "From " & Me.Text, MessageBoxButtons.OK)
                End If
            ElseIf Mresponses = 7 Then
                mbsebreqtype = "NSDLPOA"
                Exit Sub
            ElseIf Mresponses = 2 Then
                ' Unlike No, Cancel falls through to the lock-and-reload steps below.
                mbsebreqtype = "CANCEL"
            End If
            mcommon.LD_EnableChange(Me, False)
            ' Because of Option Compare Text, a caption of "SAVE" also matches. Every other menu
            ' item is enabled.
            For Each ItemInstance As Object In brMainMenu.Items
                If ItemInstance.Caption = "Save" Then
                    ItemInstance.Enabled = False
                Else
                    ItemInstance.Enabled = True
                End If
            Next
            ' The view is reloaded from mcurrentclientcode, while the next two calls use
            ' gmclientcode.
            getclientview(mcurrentclientcode)
            Me.ImportDPdetails(gmclientcode)
            chkAllowEdit.Enabled = False

            Mflagdisplayconfirm(gmclientcode)

            ' The comparison ignores case, so a value of "y" also blocks the button.
            If gblockdptransmit = "Y" Then
                btnTransmittoDP.Enabled = False
            Else

                btnTransmittoDP.Enabled = True

            End If

        Catch ex As Exception
            Call exceptionmessage(ex, Me)
        End Try
    End Sub

    Private Sub FrmRateSetting_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            Dim xmsgres As String = XtraMessageBox.Show("Do You Want This Form to be Closed ", "Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question)
            If xmsgres = 6 Then
                Call close_Module()
            ElseIf xmsgres = 7 Then
                Exit Sub
            End If
        End If
        If e.KeyCode = Keys.F10 Then
            ' Clearing MdiParent is needed because ShowDialog raises InvalidOperationException for
            ' an MDI child.
            poacl_Module.SendToBack()
            poacl_Module.mcloption = "CLIENTCODESEARCH"
            poacl_Module.MdiParent = Nothing
            poacl_Module.StartPosition = FormStartPosition.Manual
            ' Manual placement of a form without a parent uses screen coordinates, so the
            ' position is taken from this form's screen position to centre the dialog on it.
            Dim fcx As Integer = Me.PointToScreen(Point.Empty).X + (Me.ClientSize.Width - poacl_Module.Width) \ 2
            ' For example, with a client origin at screen point (100,50), a client size of 800x600
            ' and a 400x300 dialog, the dialog is placed at (300,200).
            Dim fcy As Integer = Me.PointToScreen(Point.Empty).Y + (Me.ClientSize.Height - poacl_Module.Height) \ 2
            poacl_Module.Location = New Point(fcx, fcy)
            Dim mbs As DialogResult = poacl_Module.ShowDialog(Me)
            ' An empty code means no client was chosen, so the current view stays as it is.
            If poacl_Module.mcclientcode = "" Then Exit Sub
            Call getclientview(poacl_Module.mcclientcode)
            Call ImportDPdetails(gmclientcode)
            Call Mflagdisplayconfirm(gmclientcode)
        End If
    End Sub

End Class
