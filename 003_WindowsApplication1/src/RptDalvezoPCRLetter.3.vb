' Controls what prints on a DevExpress letter report by handling the BeforePrint events of its
' rows, labels and rich-text parts. Most row handlers cancel printing when their cell is blank or
' when a given dds entry is zero. Otherwise they rewrite the cell text with a prefix and set a
' caption label. The xrlblcomclno events copy label values into the shared Request_No, Firm_No and
' Company_Name fields. The body handler then reads Company_Name, and mnMenuIndex (22 or 23)
' selects both the body text and the footer RTF file.
Option Compare Text

Partial Public Class RptDalvezoPCRLetter
    Inherits DevExpress.XtraReports.UI.XtraReport

    ''' <summary>
    ''' Cancels unconditionally, so XrTableRow13 and XrTableRow34 never print.
    ''' </summary>
    Private Sub XrTableRow4_BeforePrint(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles XrTableRow13.BeforePrint, XrTableRow34.BeforePrint
        e.Cancel = True
    End Sub

    Private Sub XrTableRow5_BeforePrint(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles XrTableRow14.BeforePrint, XrTableRow35.BeforePrint


        ' Or does not short-circuit, so dds(14) is read even when the state text is blank. Either
        ' condition alone hides both rows.
        If CStr(XrTableCellCorState.Text.ToString.Trim) = String.Empty Or dds(14) = 0 Then
            e.Cancel = True
        Else

            ' The Contains check stops the pincode from being appended again when the handler runs
            ' for the second row or on a reprint. For example, state "Kerala" with pin "682001"
            ' becomes "State : Kerala  Pincode : 682001". An empty pin counts as contained, so
            ' nothing is appended.
            If Not XrTableCellCorState.Text.Contains(XrTableCellCorPin.Text.ToString.Trim()) Then
                XrTableCellCorState.Text = "State" & " : " & XrTableCellCorState.Text.ToString.Trim & "  Pincode" & " : " & XrTableCellCorPin.Text.ToString.Trim
            End If

            label14.Text = "Address :"

        End If


    End Sub

    Private Sub XrTableRow6_BeforePrint(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles XrTableRow15.BeforePrint, XrTableRow36.BeforePrint

        ' The row is hidden when the country is blank or dds(13) is zero.
        If CStr(XrTableCellCorCountry.Text.ToString.Trim) = String.Empty Or dds(13) = 0 Then
            e.Cancel = True
        Else
            XrTableCellCorCountry.Text = "Country" & " : " & XrTableCellCorCountry.Text.ToString.Trim
            label15.Text = "Address :"


        End If
    End Sub

    Private Sub XrTableRow7_BeforePrint(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles XrTableRow16.BeforePrint, XrTableRow37.BeforePrint
        If CStr(XrTableCellResno.Text.ToString.Trim) = String.Empty Or dds(17) = 0 Then
            e.Cancel = True
        Else
            ' Trim(":") strips colons only at the ends, so ":98765" becomes "98765" and then
            ' "Phone : 98765". A leading space before a colon stops the colon from being stripped.
            XrTableCellResno.Text = XrTableCellResno.Text.ToString.Trim(":")
            XrTableCellResno.Text = "Phone" & " : " & XrTableCellResno.Text.ToString.Trim
            label16.Text = "Phone (Resi)"

        End If
    End Sub

    Private Sub XrTableRow9_BeforePrint(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles XrTableRow17.BeforePrint, XrTableRow38.BeforePrint
        ' The same pattern is used here as for the residence phone, but the check uses dds(1) and
        ' the caption goes to label17.
        If CStr(XrTableCellMobile.Text.ToString.Trim) = String.Empty Or dds(1) = 0 Then
            e.Cancel = True
        Else
            XrTableCellMobile.Text = XrTableCellMobile.Text.ToString.Trim(":")
            XrTableCellMobile.Text = "Phone" & " : " & XrTableCellMobile.Text.ToString.Trim
            label17.Text = "Mobile"
        End If
    End Sub

    Private Sub XrTableRow10_BeforePrint(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles XrTableRow18.BeforePrint, XrTableRow39.BeforePrint
        If CStr(XrTableCellOffice.Text.ToString.Trim) = String.Empty Or dds(2) = 0 Then
            e.Cancel = True
        Else
            XrTableCellOffice.Text = XrTableCellOffice.Text.ToString.Trim(":")
            XrTableCellOffice.Text = "Phone" & " : " & XrTableCellOffice.Text.ToString.Trim
            label18.Text = "Phone (Off)"
        End If
    End Sub

    Private Sub XrTableRow11_BeforePrint(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles XrTableRow19.BeforePrint, XrTableRow40.BeforePrint
        ' The fax row depends on dds(3) and writes its caption to label19.
        If CStr(XrTableCellFax.Text.ToString.Trim) = String.Empty Or dds(3) = 0 Then
            e.Cancel = True
        Else
            XrTableCellFax.Text = XrTableCellFax.Text.ToString.Trim(":")
            XrTableCellFax.Text = "Phone" & " : " & XrTableCellFax.Text.ToString.Trim
            label19.Text = "Fax"
        End If
    End Sub

    Private Sub XrTableRow12_BeforePrint(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles XrTableRow20.BeforePrint, XrTableRow41.BeforePrint
        ' The PAN row depends on dds(4) and writes its caption to label20.
        If CStr(XrTableCellPAN.Text.ToString.Trim) = String.Empty Or dds(4) = 0 Then
            e.Cancel = True
        Else
            XrTableCellPAN.Text = XrTableCellPAN.Text.ToString.Trim(":")
            XrTableCellPAN.Text = "Phone" & " : " & XrTableCellPAN.Text.ToString.Trim
            label20.Text = "PAN NO"
        End If
    End Sub

    Private Sub XrTableRow13_BeforePrint(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles XrTableRow21.BeforePrint, XrTableRow45.BeforePrint
        ' Unlike its neighbours, the email row checks only for blank text. No dds entry can hide
        ' it.
        If CStr(XrTableCellEmail.Text.ToString.Trim) = String.Empty Then
            e.Cancel = True
        Else
            XrTableCellEmail.Text = XrTableCellEmail.Text.ToString.Trim(":")
            XrTableCellEmail.Text = "Phone" & " : " & XrTableCellEmail.Text.ToString.Trim
            label21.Text = "Email"
        End If

    End Sub

    Private Sub XrTableRow14_BeforePrint(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles XrTableRow46.BeforePrint, XrTableRow22.BeforePrint

        If CStr(XrTableCellDOB.Text.ToString.Trim) = String.Empty Or dds(5) = 0 Then
            e.Cancel = True
        Else
            ' The colons are stripped before the length is measured, so a stripped colon does not
            ' count toward the ten characters. For example, "12/05/1980 00:00:00" prints as "Phone
            ' : 12/05/1980".
            XrTableCellDOB.Text = XrTableCellDOB.Text.ToString.Trim(":")
            ' A trimmed value shorter than ten characters is kept whole. A date followed by a
            ' time keeps only its first ten characters.
            XrTableCellDOB.Text = "Phone" & " : " & XrTableCellDOB.Text.ToString.Trim.Substring(0, Math.Min(10, XrTableCellDOB.Text.ToString.Trim.Length))
            label22.Text = "Date Of Birth"
        End If
    End Sub

    Private Sub XrTableRow15_BeforePrint(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles XrTableRow23.BeforePrint, XrTableRow42.BeforePrint
        ' The STD/ISD row is controlled by dds(0).
        If CStr(XrTableCellSTDISD.Text.ToString.Trim) = String.Empty Or dds(0) = 0 Then
            e.Cancel = True
        Else
            XrTableCellSTDISD.Text = XrTableCellSTDISD.Text.ToString.Trim(":")
            XrTableCellSTDISD.Text = "Phone" & " : " & XrTableCellSTDISD.Text.ToString.Trim
            label23.Text = "STD/ISD"
        End If


    End Sub

    Private Sub XrTableRow6_BeforePrint1(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles label1.BeforePrint
        ' The text is compared untrimmed, so a label holding only spaces still prints.
        If label1.Text = "" Then
            e.Cancel = True
        End If
    End Sub

    Private Sub XrTableRow1_BeforePrint_1(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles label2.BeforePrint
        If label2.Text = "" Then
            e.Cancel = True
        End If
    End Sub

    Private Sub XrTableRow23_BeforePrint_1(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles label3.BeforePrint

        If label3.Text = "" Then
            e.Cancel = True
        End If

    End Sub
    Private Sub XrTableRow26_BeforePrint(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles label4.BeforePrint

        If label4.Text = "" Then
            e.Cancel = True
        End If

    End Sub

    Private Sub XrTableRow169_BeforePrint(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles XrTableRow44.BeforePrint, XrTableRow47.BeforePrint
        ' The row is hidden when XrTableCell25 is blank or dds(18) is zero. Otherwise label44 is
        ' captioned "Property".
        If CStr(XrTableCell25.Text.ToString.Trim) = String.Empty Or dds(18) = 0 Then
            e.Cancel = True
        Else
            XrTableCell25.Text = XrTableCell25.Text.ToString.Trim(":")
            XrTableCell25.Text = "Phone" & " : " & XrTableCell25.Text.ToString.Trim
            label44.Text = "Property"
        End If
    End Sub
    Private Sub rchtxtCompany_BeforePrint(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles xrlblCompanyHeader.BeforePrint
        ' An empty company header is suppressed instead of leaving a blank line.
        If xrlblCompanyHeader.Text = String.Empty Then
            e.Cancel = True
        End If


    End Sub

    Private Sub XrTableRow170_BeforePrint(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles XrTableRow48.BeforePrint, XrTableRow49.BeforePrint
        ' No dds entry applies here and no caption label is set. Only blank text hides these rows.
        If XrTableCell49.Text.ToString.Trim = String.Empty Then
            e.Cancel = True
        Else
            XrTableCell49.Text = XrTableCell49.Text.ToString.Trim(":")
            XrTableCell49.Text = "Phone" & " : " & XrTableCell49.Text.ToString.Trim

        End If
    End Sub
    Private Sub XrTableRow171_BeforePrint(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles XrTableRow50.BeforePrint, XrTableRow51.BeforePrint
        If XrTableCell51.Text.ToString.Trim = String.Empty Then
            e.Cancel = True
        Else
            XrTableCell51.Text = XrTableCell51.Text.ToString.Trim(":")
            XrTableCell51.Text = "Phone" & " : " & XrTableCell51.Text.ToString.Trim

        End If
    End Sub
    Private Sub XrTableRow173_BeforePrint(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles XrTableRow53.BeforePrint, XrTableRow54.BeforePrint
        ' The complaint-date rows depend on dds(19) and are cut to ten characters in the same way
        ' as the birth date.
        If CStr(XrTableCell54.Text.ToString.Trim) = String.Empty Or dds(19) = 0 Then
            e.Cancel = True
        Else
            XrTableCell54.Text = XrTableCell54.Text.ToString.Trim(":")
            ' As with the birth date, a value shorter than ten characters is kept whole.
            XrTableCell54.Text = "Phone" & " : " & XrTableCell54.Text.ToString.Trim.Substring(0, Math.Min(10, XrTableCell54.Text.ToString.Trim.Length))
            label53.Text = "Complain Date"
        End If
    End Sub
    ''' <summary>
    ''' The body HTML is replaced only for menu indexes 22 and 23. Any other index keeps the
    ''' designed content.
    ''' </summary>
    Private Sub rchtxtmatter_BeforePrint(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles rchtxtmatter.BeforePrint
        Dim vFirmNo As String = xrlblfirmno.Text.ToString.Trim

        If mnMenuIndex = 22 Then

            ' CInt throws an InvalidCastException when Company_Name is not numeric. Company_Name
            ' holds the xrlblrequestno text captured by the xrlblcomclno handlers, so those
            ' handlers must run first for the value to be current.
            rchtxtmatter.Html = Letter_Text(CInt(Company_Name)).ToString()

        ElseIf mnMenuIndex = 23 Then
            ' Menu 23 reads its body from Letter_Text1 instead of Letter_Text, keyed by the same
            ' number.
            rchtxtmatter.Html = Letter_Text1(CInt(Company_Name)).ToString()

        End If

    End Sub
    Private Sub rchtxtFooter_BeforePrint(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles rchtxtFooter.BeforePrint

        ' The trimmed firm number forms the suffix of the footer file name.
        Dim vFirmNo As String = xrlblfirmno.Text.ToString.Trim

        If mnMenuIndex = 22 Then

            ' The footer loads only when the firm's file exists; otherwise the designed footer
            ' stays. For example, firm number 7 loads g_FooterFolder\KeyWord_VELDAVEL7.rtf.
            If IO.File.Exists(clsPublic.g_FooterFolder + "\KeyWord_VELDAVEL" + vFirmNo + ".rtf") = True Then

                ' The file is read as RTF and replaces the footer content each time this control
                ' prints.
                rchtxtFooter.LoadFile(clsPublic.g_FooterFolder + "\KeyWord_VELDAVEL" + vFirmNo + ".rtf", DevExpress.XtraReports.UI.XRRichTextStreamType.RtfText)

            End If
        ElseIf mnMenuIndex = 23 Then

            ' The same rule applies to menu 23, using the Covering_VELDAVEL prefix.
            If IO.File.Exists(clsPublic.g_FooterFolder + "\Covering_VELDAVEL" + vFirmNo + ".rtf") = True Then


                rchtxtFooter.LoadFile(clsPublic.g_FooterFolder + "\Covering_VELDAVEL" + vFirmNo + ".rtf", DevExpress.XtraReports.UI.XRRichTextStreamType.RtfText)

            End If
        End If
    End Sub
    Private Sub xrlblfirmno_BeforePrint(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles xrlblfirmno.BeforePrint
        Dim vFirmNo As String
        vFirmNo = xrlblfirmno.Text.Trim
    End Sub


    ''' <summary>
    ''' The same three fields are copied again after the control prints, so they stay set for the
    ''' controls printed later in the cycle. Company_Name takes the untrimmed xrlblrequestno text,
    ''' while the other two fields are trimmed.
    ''' </summary>
    Private Sub xrlblcomclno_AfterPrint(sender As Object, e As EventArgs) Handles xrlblcomclno.AfterPrint
        Request_No = xrlblcomclno.Text.Trim
        Firm_No = xrlblfirmno.Text.Trim
        Company_Name = xrlblrequestno.Text
    End Sub

    ''' <summary>
    ''' Copying the values before printing makes them available to handlers that run before this
    ''' control finishes, such as the body handler that calls CInt(Company_Name).
    ''' </summary>
    Private Sub xrlblcomclno_BeforePrint(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles xrlblcomclno.BeforePrint
        Request_No = xrlblcomclno.Text.Trim
        Firm_No = xrlblfirmno.Text.Trim
        Company_Name = xrlblrequestno.Text
    End Sub
    ''' <summary>
    ''' Create_Indentation_File runs once after the whole report prints, as well as before it.
    ''' </summary>
    Private Sub RptDalvezoPCRLetter_AfterPrint(sender As Object, e As EventArgs) Handles Me.AfterPrint
        Create_Indentation_File()
    End Sub

    Private Sub RptDalvezoPCRLetter_BeforePrint(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles Me.BeforePrint
        Create_Indentation_File()
    End Sub
    ''' <summary>
    ''' This handler serves both the address row and its label, so an empty first company address
    ''' line hides both.
    ''' </summary>
    Private Sub XrTableRow169_BeforePrint_1(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles XrTableRowAdd1.BeforePrint, xrlblcompanyadd1.BeforePrint
        If xrlblcompanyadd1.Text = String.Empty Then
            e.Cancel = True
        End If

    End Sub

    ''' <summary>
    ''' The same rule applies to the second company address line and XrTableRowAdd2.
    ''' </summary>
    Private Sub XrTableRow170_BeforePrint_1(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles XrTableRowAdd2.BeforePrint, xrlblcompanyadd2.BeforePrint
        If xrlblcompanyadd2.Text = String.Empty Then
            e.Cancel = True
        End If

    End Sub
End Class
