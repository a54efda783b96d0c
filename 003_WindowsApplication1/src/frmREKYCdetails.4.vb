' Loads a client's re-KYC profile details from the service into the form and builds tab pages that
' each host a user control under a "validate" button. AddnewTab names each tab after its section;
' cmdvalidate_Click compares the selected tab's name with thirteen fixed names to count each
' section as validated once. FetchProfileData makes three getprofiledata requests with modes 1, 5
' and 2, converts each reply to a DataTable and fills text boxes and the profile picture.
' PswprotectedPDF writes an encrypted copy of a PDF from the TempFiles folder.
Option Compare Text

Imports System.IO
Imports System.ServiceModel
Imports CCMService.Common
Imports System.Text
Imports iTextSharp.text.pdf
Imports DevExpress.XtraEditors
Imports DevExpress.XtraTab

Partial Public Class frmREKYCdetails
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Sub-account and client code that identify the client in every getprofiledata request in
    ''' FetchProfileData.
    ''' </summary>
    Private mncommonclientsubaccount As Integer
    Private mccommonclientcode As String
    ''' <summary>
    ''' Each flag records that one named tab has already been counted, so a repeat click on that
    ''' tab's button changes nothing.
    ''' </summary>
    Private starttab1 As Boolean
    Private starttab2 As Boolean
    Private starttab3 As Boolean
    Private starttab4 As Boolean
    Private starttab5 As Boolean
    Private starttab6 As Boolean
    Private starttab7 As Boolean
    Private starttab8 As Boolean
    Private starttab9 As Boolean
    Private starttab10 As Boolean
    Private starttab11 As Boolean
    Private starttab12 As Boolean
    Private starttab13 As Boolean
    ''' <summary>
    ''' Number of distinct tabs validated so far, from 0 up to 13, one for each starttab flag that
    ''' has been set.
    ''' </summary>
    Private nfinalcount As Integer

    ''' <summary>
    ''' Because Option Compare Text is on, tab names match regardless of case. For example, clicking
    ''' validate twice on Profile and once on Bank leaves nfinalcount at 2.
    ''' </summary>
    Private Sub cmdvalidate_Click(sender As Object, e As EventArgs) Handles cmdvalidate.Click
        ' The selected tab page is used rather than the button's parent, since the clicked button
        ' sits on the tab currently shown.
        Dim stabname As String = DirectCast(XtraTabControl2.SelectedTabPage, Control).Name
        If stabname = "Profile" And starttab1 = False Then
            starttab1 = True
            nfinalcount += 1
            ' sender is the clicked button, reached by late binding; its image is cleared to mark
            ' that section as done.
            sender.ImageHorzLocation = "Center"
            sender.Image = Nothing
        End If

        If stabname = "Images" And starttab2 = False Then
            starttab2 = True
            nfinalcount += 1
            sender.ImageHorzLocation = "Center"
            sender.Image = Nothing
        End If
        If stabname = "eSign" And starttab3 = False Then
            starttab3 = True
            nfinalcount += 1
            sender.ImageHorzLocation = "Center"
            sender.Image = Nothing
        End If
        If stabname = "BO" And starttab4 = False Then
            starttab4 = True
            nfinalcount += 1
            sender.ImageHorzLocation = "Center"
            sender.Image = Nothing
        End If
        If stabname = "Personal" And starttab5 = False Then
            starttab5 = True
            nfinalcount += 1
            sender.ImageHorzLocation = "Center"
            sender.Image = Nothing
        End If
        If stabname = "Bank" And starttab6 = False Then
            starttab6 = True
            nfinalcount += 1
            sender.ImageHorzLocation = "Center"
            sender.Image = Nothing
        End If
        If stabname = "Family" And starttab7 = False Then
            starttab7 = True
            nfinalcount += 1
            sender.ImageHorzLocation = "Center"
            sender.Image = Nothing
        End If
        If stabname = "Demat" And starttab8 = False Then
            starttab8 = True
            nfinalcount += 1
            sender.ImageHorzLocation = "Center"
            sender.Image = Nothing
        End If
        If stabname = "Dormant" And starttab9 = False Then
            starttab9 = True
            nfinalcount += 1
            sender.ImageHorzLocation = "Center"
            sender.Image = Nothing
        End If
        If stabname = "IP" And starttab10 = False Then
            starttab10 = True
            nfinalcount += 1
            sender.ImageHorzLocation = "Center"
            sender.Image = Nothing
        End If
        If stabname = "Nomination" And starttab11 = False Then
            starttab11 = True
            nfinalcount += 1
            sender.ImageHorzLocation = "Center"
            sender.Image = Nothing
        End If
        If stabname = "TabPage12" And starttab12 = False Then
            starttab12 = True
            nfinalcount += 1
            sender.ImageHorzLocation = "Center"
            sender.Image = Nothing
        End If
        If stabname = "TabPage13" And starttab13 = False Then
            starttab13 = True
            nfinalcount += 1
            sender.ImageHorzLocation = "Center"
            sender.Image = Nothing
        End If
    End Sub

    ''' <summary>
    ''' sname becomes the tab's Name, which cmdvalidate_Click compares against, so only the thirteen
    ''' names it checks can ever raise the count.
    ''' </summary>
    Private Sub AddnewTab(ByVal sname As String, ByVal stext As String, ByVal cusercontrol As XtraUserControl)
        Try
            ' Start - This code for loading usercontrol into XtraTabPage.
            cmdvalidate = New SimpleButton()
            Dim groupControl As New GroupControl
            Dim tab As New XtraTabPage
            tab.Name = sname
            tab.Text = stext
            tab.Appearance.Header.Font = New System.Drawing.Font("Tahoma", 8.25!)
            tab.Dock = System.Windows.Forms.DockStyle.Fill
            XtraTabControl2.TabPages.Add(tab)
            ' Each call replaces the cmdvalidate field with a new button, so the field refers to
            ' the most recent one, while every button keeps its own Click handler.
            cmdvalidate.Name = "Validate" & " " & sname
            cmdvalidate.Text = "validate"
            cmdvalidate.Dock = System.Windows.Forms.DockStyle.Top
            cmdvalidate.Font = New System.Drawing.Font("Tahoma", 8.25!)
            groupControl.Dock = DockStyle.Fill
            tab.Controls.Add(cmdvalidate)
            AddHandler cmdvalidate.Click, AddressOf cmdvalidate_Click
            groupControl.ShowCaption = False
            tab.Controls.Add(groupControl)
            ' The user control sits inside a captionless group control that fills the tab.
            groupControl.Controls.Add(cusercontrol)
            ' End


        Catch ex As Exception
            ' Any failure while building the tab is reported through the shared message routine
            ' instead of being rethrown.
            GlobalVariables.showmessage(ex, Me)
        End Try
    End Sub

    Private Sub FetchProfileData()
        Try
            Dim stranswerdata As String = String.Empty
            Dim dttableanswer As New DataTable
            Dim strmessage As String = String.Empty
            Dim msProfileImage As New MemoryStream()
            Dim bifData As Byte() = Nothing

            ' Mode 1 returns the basic details. Only row 0 is read, and an empty result throws,
            ' which the outer Catch reports before the later requests run.
            stranswerdata = m_clsRekycdetails.getprofiledata(1, mncommonclientnumber, mccommonclientcode, mncommonclientsubaccount, GlobalVariables.mepcode)
            dttableanswer = clsCommon.ConvertCSVToDatatable(stranswerdata, GlobalVariables.RecordsDelimiter, GlobalVariables.FieldsDelimiter, GlobalVariables.ColumnNames(0), strmessage, GlobalVariables.mepcode)
            mnrekycaccounttype = dttableanswer.Rows(0)("nrekycaccounttype") '20231128
            ctxtName.Text = dttableanswer.Rows(0)("scliename").ToString()
            ctxtMobile.Text = dttableanswer.Rows(0)("iclimobileno").ToString()
            ctxtdob.Text = dttableanswer.Rows(0)("dclidob").ToString()
            ctxtemail.Text = dttableanswer.Rows(0)("icliemailid").ToString()
            ctxtClientcode.Text = mccommonclientcode
            ctxtClientName.Text = dttableanswer.Rows(0)("scliename").ToString()
            ' Mode 5 returns who signed and when the signing was done, again read from the first
            ' row only.
            stranswerdata = m_clsRekycdetails.getprofiledata(5, mncommonclientnumber, mccommonclientcode, mncommonclientsubaccount, GlobalVariables.mepcode)
            dttableanswer = clsCommon.ConvertCSVToDatatable(stranswerdata, GlobalVariables.RecordsDelimiter, GlobalVariables.FieldsDelimiter, GlobalVariables.ColumnNames(0), strmessage, GlobalVariables.mepcode)
            ctxtClientSignDoneBy.Text = dttableanswer.Rows(0)("clientsigndoneby").ToString()
            ctxtesignSignDoneon.Text = dttableanswer.Rows(0)("signdoneon").ToString()

            stranswerdata = ""
            dttableanswer = Nothing
            stranswerdata = m_clsRekycdetails.getprofiledata(2, mncommonclientnumber, mccommonclientcode, mncommonclientsubaccount, GlobalVariables.mepcode)
            'validation
            dttableanswer = clsCommon.ConvertCSVToDatatable(stranswerdata, GlobalVariables.RecordsDelimiter, GlobalVariables.FieldsDelimiter, GlobalVariables.ColumnNames(0), strmessage, GlobalVariables.mepcode)
            ' The status text must start with "ok" (any case, under Option Compare Text);
            ' otherwise the rest of the text is shown and the picture is left unchanged.
            If strmessage.Substring(0, 2) <> "ok" Then
                Dim result = XtraMessageBox.Show(strmessage.Substring(2), Me.Text)
                Exit Sub
            End If

            ' The picture is cleared when there are no rows, when the column is null or when the
            ' bytes cannot be decoded, so a stale image never stays.
            If dttableanswer.Rows.Count > 0 Then
                Try
                    If Not IsDBNull(dttableanswer.Rows(0)("bProfileAvtar")) Then
                        bifData = CType(dttableanswer.Rows(0)("bProfileAvtar"), Byte())
                        ' The stream is left open because Image.FromStream keeps reading from it
                        ' for the life of the image.
                        msProfileImage = New MemoryStream(bifData)
                        PictureEditProfile.Image = Image.FromStream(msProfileImage)
                    Else
                        PictureEditProfile.Image = Nothing
                    End If
                Catch ex As Exception
                    PictureEditProfile.Image = Nothing
                End Try
            Else
                PictureEditProfile.Image = Nothing
            End If
        Catch ex As Exception
            GlobalVariables.showmessage(ex, Me)
        End Try
    End Sub
    ''' <summary>
    ''' OutputFile is ByRef and ends as the bare file name of the encrypted copy on success, or an
    ''' empty string on failure.
    ''' </summary>
    Public Function PswprotectedPDF(ByVal InputFile As String, ByVal password As String, ByRef OutputFile As String) As String
        OutputFile = ""
        Logger.WriteLog(LogCategory.LOG_GENERAL, "To encrypt this pdf file " & InputFile)
        ' The output goes to TempFiles under the startup path with "pwd_" put before the input
        ' name, so "a.pdf" becomes "pwd_a.pdf".
        OutputFile = Path.Combine(Application.StartupPath(), "TempFiles", "pwd_" & Path.GetFileName(InputFile))
        Try
            ' The input is read from TempFiles under the application base directory, opened with
            ' the password's ASCII bytes.
            Using reader As New PdfReader(Path.Combine(System.AppDomain.CurrentDomain.BaseDirectory(), "TempFiles", InputFile), (New System.Text.ASCIIEncoding).GetBytes(password))
            Using ms As MemoryStream = New MemoryStream()
                Dim stamper As PdfStamper = New PdfStamper(reader, ms)

                ' The copy uses 40-bit standard encryption with permission flags 0, so no extra
                ' permissions are granted.
                stamper.SetEncryption(PdfWriter.STANDARD_ENCRYPTION_40, "", "", 0)
                stamper.Close()
                reader.Close()
                ' The stamper must be closed first so the complete PDF is in the memory stream
                ' before its bytes are written.
                File.WriteAllBytes(OutputFile, ms.ToArray())
            End Using
            End Using
            OutputFile = Path.GetFileName(OutputFile)
        Catch ex As Exception
            Logger.WriteLog(LogCategory.LOG_GENERAL, "Failed to convert output pdf encryption file " & OutputFile)
            Logger.WriteLog(LogCategory.LOG_GENERAL, ex.Message & " " & ex.StackTrace)
            ' Clearing OutputFile signals failure to the caller; details are only in the log.
            OutputFile = ""
        End Try
    End Function
End Class
