' Option Compare Text makes every string comparison in this file ignore case, so "user" matches
' "User". The outward tab takes the grid rows the user has ticked and can first check each
' recipient name with the service. It then writes those rows to a timestamped CSV in the
' attachment folder, mails it, and reloads the outward list. A successful mail enables the print
' checkbox. Checking it locks the grid and enables the print button, whose report comes from
' GetInwardList. ReportSr is the state these paths share: the send sets it, and GetInwardList
' reads it, so it stays 0 until a send has run.
Option Compare Text

Imports CCMService
Imports System.Data.OleDb
Imports System.Net.Mail
Imports System.Data.SqlClient
Imports DevExpress.XtraReports
Imports DevExpress.XtraReports.UI
Imports DevExpress.XtraGrid
Imports DevExpress.Utils
Imports DevExpress.XtraGrid.Views.BandedGrid
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Mask
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Grid
Imports System.Text
Imports System.IO
Imports TORVEDOR
Imports DevExpress.XtraVerticalGrid


Partial Public Class frmInward
    Inherits DevExpress.XtraEditors.XtraForm

#Region "Variable Declaration"
    ''' <summary>
    ''' Set to a menu key by BtnPrint_Click and TabMain_TabIndexChanged.
    ''' </summary>
    Private IMenu_Ctrl As String
    ''' <summary>
    ''' Set to 2 for DB.ClientOLD and 3 otherwise; written into each CSV row and the mail body, and
    ''' passed as text to the inward query.
    ''' </summary>
    Private ReportSr As Integer
    ''' <summary>
    ''' Builds the input XML strings handed to the service calls.
    ''' </summary>
    Private securityObj As clsMasterClientsetting
#End Region
#Region "OutWard Print "
    Private Sub BtnOutUpdate_Click(sender As System.Object, e As System.EventArgs) Handles BtnOutUpdate.Click

        ' Only these two settings trigger the per-row recipient check against the service.
        If gblSoftwareAuthentication(16) = "User" Or gblSoftwareAuthentication(16) = "Administration" Then

            If Me.GrVwOutwardEntry.RowCount > 0 Then
                For i As Integer = 0 To Me.GrVwOutwardEntry.RowCount - 1
                    Dim isValid As New clsValidate
                    Dim inputXml As String = ""
                    Dim outstring As String = ""
                    Dim result As String = ""
                    ' Unticked rows leave result as "", so only ticked rows can stop the send.
                    If Me.GrVwOutwardEntry.GetRowCellValue(i, "Select") = 1 Then
                        outstring = Me.GrVwOutwardEntry.GetRowCellValue(i, "ToEmployeeName").ToString.Trim
                        inputXml = securityObj.getinwardData(gblMinimumRefID, 2, outstring, "", "", "", "", "", "", "", "", gblServiceID)
                        result = isValid.GetRecord(inputXml, CInt(gblServiceID))
                    End If

                    ' A result of "0" from GetRecord rejects the name; the first rejected row ends
                    ' the click before any file is written.
                    If result = "0" Then
                        Dim msg As DialogResult = XtraMessageBox.Show("Kindly Add New Courier - " & outstring & ", ", "Incorrect New Courier..!" & Text, MessageBoxButtons.OK)
                        Exit Sub
                    End If
                Next
            End If
        End If
        ' The courier name is required because it fills the fourth CSV field of every row.
        If LeCourierName1.Text = "" Then
            Dim msg As DialogResult = MessageBox.Show("Please Select the Courier..!!", "No Courier Name..!!")
            Me.LeCourierName1.Focus()
            Exit Sub
        End If
        ' Once the wait indicator is on, the exits that follow set it back to False.
        WaitForm.Instance("IsWaiting", Nothing) = True


        Dim count As Integer = 0

        If Me.GrVwOutwardEntry.RowCount.ToString = 0 Then
            WaitForm.Instance("IsWaiting", Nothing) = False
            Exit Sub
        End If

        ' The loop stops at the first ticked row, so count only ever ends as 0 or 1 and acts as a
        ' flag.
        For i As Integer = 0 To Me.GrVwOutwardEntry.RowCount
            If Convert.ToString(Me.GrVwOutwardEntry.GetRowCellValue(i, "Select")) = "1" Then
                count += 1
                Exit For
            End If
        Next

        If count = 0 Then
            XtraMessageBox.Show("Please Select the Branch Name" & vbCrLf & "for Atleast One Reference No..!!")
            WaitForm.Instance("IsWaiting", Nothing) = False
            Exit Sub
        End If

        Dim tmpstr1, tmpfrom1, tmpTo1, tmpFrom3 As String
        tmpstr1 = ""
        ' The file name is "OutWard_" followed by the ReturnOutWardFrom prefix, the timestamp and
        ' ".csv".
        tmpfrom1 = ReturnOutWardFrom()
        ' The HH format is a 24-hour clock, so runs in the morning and the evening give different
        ' names. The writer opens with append set to False, so a file with the same name is
        ' replaced.
        tmpTo1 = tmpfrom1 & Format(Now, "yyyy_MM_dd HH_mm_ss") & ".csv"
        tmpFrom3 = "OutWard_" & tmpTo1
        ' Create the StreamWriter object. 
        Dim objWriter As New System.IO.StreamWriter(gblAttachmentFilepath & "\" & tmpFrom3, False, System.Text.Encoding.Default)
        Dim strWrite As String
        strWrite = ""
        If gblDBLocation = DB.ClientOLD Then
            ReportSr = 2
        Else
            ReportSr = 3
        End If

        If GrVwOutwardEntry.RowCount > 0 Then
            ' Each ticked row becomes one line of seven comma-ended fields; for example, name D1,
            ' courier K, POD P9, client C and ReportSr 3 give "D1,OLW,3,K,P9,OUT WARD DETAILS,C,".
            For iDtl As Integer = 0 To GrVwOutwardEntry.RowCount
                If Convert.ToString(GrVwOutwardEntry.GetRowCellValue(iDtl, "Select")).Trim = "1" Then
                    strWrite = strWrite + Convert.ToString(GrVwOutwardEntry.GetRowCellValue(iDtl, "ToEmployeeName")).Trim & ","
                    strWrite = strWrite & "OLW,"
                    strWrite = strWrite & ReportSr & ","
                    strWrite = strWrite & Convert.ToString(LeCourierName1.Text).Trim & ","
                    strWrite = strWrite & Convert.ToString(GrVwOutwardEntry.GetRowCellValue(iDtl, "PODNo")).Trim & ","
                    strWrite = strWrite & "OUT WARD DETAILS,"
                    strWrite = strWrite & Convert.ToString(GrVwOutwardEntry.GetRowCellValue(iDtl, "OutClientName")).Trim & ","
                    objWriter.WriteLine(strWrite)
                    strWrite = ""
                End If
            Next
            ' A closing line of eight commas follows the data rows.
            objWriter.WriteLine(",,,,,,,,")
            ' Closing here flushes the writer, so the file is complete on disk before it is
            ' checked and mailed.
            objWriter.Close()
            objWriter.Dispose()
            If CheckFileExists(gblAttachmentFilepath, tmpFrom3) = False Then Exit Sub
            ' These strings form the lines passed to sendMIMEMail, including the generated file
            ' name.
            Dim files As New ArrayList
            Dim i As Integer = files.Add("Dear Sir/Madam,")
            Dim j As Integer = files.Add("Bind Data - " & ReportSr)
            files.Add("File Name - " & tmpFrom3)
            Dim k As Integer = files.Add("-------------------------------------------------------" & gblOfficeName)

            Dim resultMsg As String = ""
            ' The mail goes only to the first entry of gblToMailIDs.
            resultMsg = CStr(modMail.sendMIMEMail("OutWard Details.!", files, gblMail, gblPassword, gblToMailIDs(0), 1))

            ' A reply that starts with "OK" counts as success, and the text from index 3 on is
            ' shown, so "OK Sent" displays "Sent".
            If resultMsg.Substring(0, 2) <> "OK" Then
                Dim msg1 As DialogResult = MessageBox.Show(resultMsg, "Error..")
            Else
                Dim msg As DialogResult = XtraMessageBox.Show(resultMsg.Substring(3), "Mail Sent Successfully")
                ' SendOutward runs only after a successful mail, and its Boolean result is not
                ' checked.
                Dim result As Boolean = SendOutward()
                Me.ChkPrint.Enabled = True
            End If

            files.Clear()
            Dim tmpTable3 As New DataTable
            ' The grid is reloaded whether or not the mail succeeded, with dates formatted as
            ' dd-MMM-yyyy.
            tmpTable3 = GetOutwardList(LeCourierName1.Text, DtOutFromDate.DateTime.ToString("dd-MMM-yyyy"), dtOutToDate.DateTime.ToString("dd-MMM-yyyy"), LeReferenceNo.Text)
            Me.GrConOutwardEntry.DataSource = tmpTable3
            ' The caption is set again after each reload when the setting is "NorneRix".
            If gblSoftwareAuthentication(16) = "NorneRix" Then
                GrVwOutwardEntry.Columns("ToEmployeeName").Caption = "Depot"
            End If
        End If
        WaitForm.Instance("IsWaiting", Nothing) = False


    End Sub
#End Region

#Region "PrintAllEntry in Outward Page"

    ''' <summary>
    ''' Builds an inward/outward report from the outward tab's date range and reference number,
    ''' shows a preview, then closes the form.
    ''' </summary>
    Private Sub BtnPrint_Click(sender As System.Object, e As System.EventArgs) Handles BtnPrint.Click
        IMenu_Ctrl = "CRMInward"
        Dim dtInward As New RptInwardOutward
        Dim dtReport As New DataTable
        dtReport = GetInwardList(DtOutFromDate.DateTime.ToString("dd-MMM-yyyy"), dtOutToDate.DateTime.ToString("dd-MMM-yyyy"), LeReferenceNo.Text)
        ' This refreshes the company globals that fill the report header below.
        modCRM.GetCompanyHeaderData()

        With dtInward
            .cTxtReportComapnyName.Text = gblCompany
            .cTxtRptAdress123.Text = gblAdd1 & ", " & gblAdd2 & ", " & gblAdd3
            .cTxtRptPinCity.Text = gblPin & ", " & gblCity
            .cTxtRptState.Text = gblState
            .cTxtRptFinancialYear.Text = gblFinYear
            .XrLabel7.Text = gblFinYear

            .DataSource = dtReport
            .DataMember = dtReport.TableName
            ' Each binding ties a report control's Text to a column of dtReport, so those column
            ' names must exist in the returned table.
            Dim btbrCCode As DevExpress.XtraReports.UI.XRBinding = .LblReferenceNo.DataBindings.Add("Text", dtReport, "RefNo")

            Dim btbrCC As DevExpress.XtraReports.UI.XRBinding = .XrTableCCode.DataBindings.Add("Text", dtReport, "ToEmployeeName")
            Dim btbrCN As DevExpress.XtraReports.UI.XRBinding = .XrTableClientName.DataBindings.Add("Text", dtReport, "ClientName")
            Dim btbrCorName As DevExpress.XtraReports.UI.XRBinding = .XrTableCourierName.DataBindings.Add("Text", dtReport, "CourierName")
            Dim brtPOD As DevExpress.XtraReports.UI.XRBinding = .XrTablePOD.DataBindings.Add("Text", dtReport, "PODNo")
            Dim brsfrombr As DevExpress.XtraReports.UI.XRBinding = .XrTableFCode.DataBindings.Add("Text", dtReport, "CurBranchName")
            ' This fixed text is assigned after that control's binding has been added.
            .XrTableCCode.Text = "Depot"

            Dim brSDate As DevExpress.XtraReports.UI.XRBinding = .XrStatusDate.DataBindings.Add("Text", dtReport, "StatusDate")
        End With

        dtInward.ShowPreview()
        ' The form closes right after the preview opens.
        Me.Close()
        dtReport = Nothing

    End Sub

#End Region

#Region "GetInWardList"

    ''' <summary>
    ''' Requests action code 3 from the service, passing ReportSr as text together with the date
    ''' range and reference number.
    ''' </summary>
    Private Function GetInwardList(ByVal FromDate As String, ByVal ToDate As String, ByVal RefNo As String) As DataTable
        Dim dt As New DataTable
        Dim inputXml As String = ""

        inputXml = securityObj.getinwardData(gblMinimumRefID, 3, CStr(ReportSr), "", "", "", FromDate, ToDate, "", "", RefNo, gblServiceID)
        dt = Get_InWard_Details(inputXml, gblServiceID)

        Return dt

    End Function

#End Region

#Region "Inword Selection"

#End Region

#Region "Validation For Check Boxes"
    ''' <summary>
    ''' When checked, the grid's POD and Select columns are locked so printed rows can't change;
    ''' when unchecked, they are unlocked. The indeterminate state changes nothing.
    ''' </summary>
    Private Sub ChkPrint_CheckStateChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ChkPrint.CheckStateChanged
        If ChkPrint.CheckState = CheckState.Checked Then
            Me.LeReferenceNo.Enabled = True
            Me.BtnPrint.Enabled = True
            GetReferenceNoOnFromDate()
            Me.GrVwOutwardEntry.Columns("PODNo").OptionsColumn.AllowEdit = False
            Me.GrVwOutwardEntry.Columns("Select").OptionsColumn.AllowEdit = False
        ElseIf ChkPrint.CheckState = CheckState.Unchecked Then
            Me.LeReferenceNo.Enabled = False
            Me.BtnPrint.Enabled = False
            Me.GrVwOutwardEntry.Columns("PODNo").OptionsColumn.AllowEdit = True
            Me.GrVwOutwardEntry.Columns("Select").OptionsColumn.AllowEdit = True
        End If
    End Sub

#End Region


#Region "TabControl DisAble Menu Bar"
    ''' <summary>
    ''' Both branches disable every main menu item and differ only in the key stored in IMenu_Ctrl.
    ''' </summary>
    Private Sub TabMain_TabIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TabMain.TabIndexChanged
        If TabMain.TabIndex = "0" Then
            IMenu_Ctrl = "frmInward"
            For Each m As Object In brMainMenu.Items
                m.Enabled = False
            Next
        ElseIf TabMain.TabIndex = "1" Then
            IMenu_Ctrl = "frmMIS"
            For Each m As Object In brMainMenu.Items
                m.Enabled = False
            Next
        End If
    End Sub

#End Region

End Class
