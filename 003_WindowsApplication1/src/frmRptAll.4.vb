' Prepares the shared report form for the report number held in GblRptID before the user picks
' dates and runs it. Formload first either reads licence fields from a CustomSelect result or
' checks that the CCM connection answers with a status beginning "00". It then builds the toolbar
' and, on first run, writes the user column-format file from the default formats XML. A long
' Select Case on GblRptID sets the title, the chkDate caption, TmpReportFilePath and
' TmpReportFolderPath, which controls show and where, and the CboReport items; a last Select Case
' picks the default date range. Option Compare Text makes every = comparison of strings here
' ignore case, including the toolbar names, the XML attribute names and the marker texts.
Option Compare Text
Imports System.Xml
Imports System.IO
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraPrinting
Imports DevExpress.XtraReports
Imports DevExpress.Spreadsheet
Imports DevExpress.XtraSpreadsheet
Imports DevExpress.XtraEditors.Mask
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraPrinting.Native
Imports DevExpress.XtraReports.UI
Imports DevExpress.XtraRichEdit
Imports DevExpress.XtraRichEdit.API.Native
Imports System.Math
Imports WindowsApplication1.modGlobVariables
Imports DevExpress.XtraGrid.Views.Tile
Imports DevExpress.XtraGrid.Views.Grid.ViewInfo
Imports CCMService.Common
Partial Public Class frmRptAll
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Sets up this form for the report number in GblRptID. It checks the licence or the
    ''' connection, builds the toolbar and creates the user column-format file when missing. It then sets the
    ''' title, template path, visible options and default dates. Nothing is ever assigned to
    ''' Formload, so callers always get Nothing.
    ''' </summary>
    Function Formload() As Object
        Dim arycolType As New ArrayList
        Dim arycol As New ArrayList

        Dim query As String = ""
        ' The licence fields are read from the server only when configuration entry 16 equals one
        ' of these two codes; any other value takes the Else path, which only tests the
        ' connection. These are text comparisons, so a stored value of "0501" does not match
        ' "501".
        If GblConfigValues(16) = "501" Or GblConfigValues(16) = "2628" Then
            Dim dt As String = ""
            Dim dtCtrl As DataTable = New DataTable
            ' dt is a String holding the text handed to CustomSelect, not a DataTable; in UAT it
            ' is extended and then encrypted before use.
            dt = "schilSystemConfig"
            If GblEnvironment = "UAT" Then
                ' Rnd returns a Single from 0 up to but not including 1. The value is stored in
                ' the global GblEnvironmentkey and also concatenated into the text, so a value of
                ' 0.25 appends " and EnvironmentKey = 0.25".
                GblEnvironmentkey = Rnd()
                dt = dt & " and EnvironmentKey = " & GblEnvironmentkey

                ' The text is logged, passed through CommonCryptoEngine.EncryptSql, then logged
                ' again, so the log holds both forms and CustomSelect receives only the encrypted
                ' one.
                Logger.WriteLog(LogCategory.Information, "UAT Formload Query Before Decryption: " & dt)
                dt = CommonCryptoEngine.EncryptSql(dt, "YOUR_SQL_ENCRYPTION_KEY")
                Logger.WriteLog(LogCategory.Information, "UAT Formload Query After  Decryption: " & dt)

            End If


            ' A Nothing result or an empty table leaves ApexLicenseType, ApexLicenseNumber and
            ' ApexLicensedTo with their earlier values, and setup carries on as normal.
            dtCtrl = CustomSelect(dt, ConnectionType, ExecutonPlatform, ApexPorts(0), SqlErrMessage, GblEnvironment)
            If dtCtrl IsNot Nothing Then
                If dtCtrl.Rows.Count > 0 Then


                    ' Only the first row is read. ApexLicenseType is assigned from the cell as it
                    ' is, while the other two go through ToString, so a DBNull in either of those
                    ' becomes an empty string.
                    ApexLicenseType = dtCtrl.Rows(0)("ApexLicenseType")
                    ApexLicenseNumber = CType(dtCtrl.Rows(0)("ApexLicenseNumber").ToString(), String)
                    ApexLicensedTo = CType(dtCtrl.Rows(0)("ApexLicensedTo").ToString(), String)

                End If
            End If
        Else
            Dim platform_path As String

            ' CCMInitconnection returns a status string, and only its first two characters are
            ' tested below.
            platform_path = GblCCMService.CCMInitconnection(ApexPorts(0), ConnectionType, ExecutonPlatform)

            ' Any status not starting with "00" shows a message and leaves Formload before any
            ' control is laid out. This check sits outside the Try, so a status shorter than two
            ' characters makes Substring throw to the caller instead of being logged by
            ' ExceptionLogging.
            If platform_path.Substring(0, 2) <> "00" Then
                MsgBox("Unable to connect to the server.", MsgBoxStyle.OkOnly)
                Exit Function
            End If
        End If

        ' Reached only when the connection step did not exit early. The form is pinned to the
        ' top-left of its container before frmMain's logo and motto controls are sent back.
        Me.Top = 0
        Me.Left = 0
        My.Forms.frmMain.PicApexLogo.SendToBack()
        My.Forms.frmMain.PnlCntrApexlogo.SendToBack()
        My.Forms.frmMain.lblapexMoto.SendToBack()
        My.Forms.frmMain.PnlApexMoto.SendToBack()
        ' With KeyPreview on, key events reach the form's own key handlers before the focused
        ' control's.
        Me.KeyPreview = True
        Try

            ' Everything from here to the end runs inside the Try, so a failure in any step is
            ' passed to ExceptionLogging and the remaining setup is skipped.
            Call FillClient()
            toolbar = New LDToolBar()
            arycolType = New ArrayList
            Dim icol As Integer
            ' Report 21 gets an Email button in place of Export; otherwise the two lists are the
            ' same. LD_ToolBar receives the names in this order; the digit after "$" is the image
            ' index that BarManagerRptAll_ItemClick dispatches on (0 print, 1 the rows to a file,
            ' 2 the report, 3 close).
            If GblRptID = 21 Then
                icol = arycolType.Add("New")
                icol = arycolType.Add("Email")
                icol = arycolType.Add("Save$1")
                icol = arycolType.Add("Print$0")
                icol = arycolType.Add("Preview$2")
                icol = arycolType.Add("Close$3")
            Else

                icol = arycolType.Add("New")
                icol = arycolType.Add("Export")
                icol = arycolType.Add("Save$1")
                icol = arycolType.Add("Print$0")
                icol = arycolType.Add("Preview$2")
                icol = arycolType.Add("Close$3")
            End If
            ' This second instance replaces the one created a few lines above, and it is the one
            ' LD_ToolBar is called on.
            toolbar = New LDToolBar()

            toolbar.LD_ToolBar(Me, BarManagerRptAll, Bar1, arycolType)

            ' Items are late-bound, so every item in BarManagerRptAll.Items must expose Name,
            ' Visibility and Caption. Each item's image is named as the item (LD_ToolBar's Name,
            ' without "&"). If Name is Nothing, the Trim call throws. Items with a blank name are
            ' left as they are.
            For Each bItem As Object In BarManagerRptAll.Items
                If Not bItem.Name.Trim = "" Then

                    ' The Export item added above is hidden for every report, and every other item
                    ' with a name is made visible. Option Compare Text makes this match ignore
                    ' case. Each caption is then set to its name.
                    If bItem.Name = "Export" Then
                        bItem.Visibility = DevExpress.XtraBars.BarItemVisibility.Never
                    Else
                        bItem.Visibility = DevExpress.XtraBars.BarItemVisibility.Always
                    End If
                    bItem.Caption = bItem.Name
                End If
            Next

            ' This reader is only read when the user format file does not yet exist and the defaults file does.
            Dim reader2 As XmlTextReader = New XmlTextReader(Application.StartupPath & "\DefaultFormats\AllReportFormats.xml")
            ' strcols gets the full user-file path only when that file is about to be written.
            ' strcurnodevalue holds the last marker text seen, and it is empty when no marker is
            ' pending.
            Dim strcols As String = ""
            Dim strcurnodevalue As String = ""

            ' Dir with vbDirectory returns an empty string when the folder is missing, so
            ' UserFormats is created on first use. The file inside it is created below when missing.
            If Dir(Application.StartupPath & "\DefaultFormats" & BackSlash("UserFormats"), vbDirectory) = "" Then
                MkDir(Application.StartupPath & "\DefaultFormats" & BackSlash("UserFormats"))
            End If
            ' A missing rptallcolformats.xml is written with values taken
            ' from AllReportFormats.xml. Example input: an element with image="Save", the text
            ' "FormatNames^", an element with Name="Std", the text "wdtPortNames^", then an
            ' element with Name="Wide". The file gets the single line "SaveStdWide" followed by a
            ' line break.
            If Not File.Exists(Application.StartupPath & "\DefaultFormats" & BackSlash("UserFormats") & "\rptallcolformats.xml") And File.Exists(Application.StartupPath & "\DefaultFormats\AllReportFormats.xml") Then

                ' The path is built from the same parts as in the existence test above, so the
                ' file created is exactly the one that test looks for on later loads.
                strcols = Application.StartupPath & "\DefaultFormats" & BackSlash("UserFormats") & "\rptallcolformats.xml"
                ' The Using block closes and flushes the writer when the loop ends or throws.
                ' StreamWriter needs the UserFormats folder to exist, which the MkDir step above
                ' ensures.
                Using writer1 As StreamWriter = New StreamWriter(strcols)
                    ' Read walks the defaults file node by node in document order, so a marker
                    ' text node only affects attributes of elements that come after it.
                    While reader2.Read
                        Select Case reader2.NodeType
                            Case XmlNodeType.Element

                                If reader2.HasAttributes Then
                                    ' MoveToNextAttribute steps through the element's attributes
                                    ' one at a time; inside this loop reader2.Name and
                                    ' reader2.Value are the current attribute's name and value,
                                    ' not the element's.
                                    While reader2.MoveToNextAttribute()
                                        ' An image attribute is written on every element that has
                                        ' one, whatever marker is pending, and it clears that
                                        ' marker.
                                        If reader2.Name = "image" Then
                                            writer1.Write(reader2.Value)
                                            strcurnodevalue = ""
                                        End If
                                        ' A Name attribute is written only when the last marker
                                        ' text seen was FormatNames^. Write adds no line break, so
                                        ' the value stays on the same line as the image value
                                        ' written before it.
                                        If reader2.Name = "Name" And strcurnodevalue = "FormatNames^" Then
                                            writer1.Write(reader2.Value)
                                            strcurnodevalue = ""
                                        End If
                                        ' After wdtPortNames^, the Name value goes out through
                                        ' WriteLine, which ends the current line; every output
                                        ' line therefore closes at a Name that follows this
                                        ' marker. Name attributes with no pending marker are
                                        ' skipped.
                                        If reader2.Name = "Name" And strcurnodevalue = "wdtPortNames^" Then
                                            writer1.WriteLine(reader2.Value)
                                            strcurnodevalue = ""
                                        End If

                                    End While
                                End If
                            Case XmlNodeType.Text
                                ' Text nodes only arm the marker. Any other text leaves the
                                ' pending marker as it was, so a marker stays set until an image
                                ' attribute or a matching Name attribute clears it.
                                If reader2.Value = "FormatNames^" Then
                                    strcurnodevalue = "FormatNames^"
                                End If
                                If reader2.Value = "wdtPortNames^" Then
                                    strcurnodevalue = "wdtPortNames^"
                                End If
                            ' End tags do nothing, so a marker set inside one element still
                            ' applies to the attributes of the next element.
                            Case XmlNodeType.EndElement
                        End Select
                    End While
                End Using

            End If
            ' Runs whether or not the user file was written. If the loop above throws, this line
            ' is skipped and control goes straight to the Catch.
            reader2.Close()


            ' The style combo is emptied before it is refilled from ReportFormats.FormatNames, so
            ' loading again does not duplicate the names.
            cboStyleFormats.Properties.Items.Clear()

            With cboStyleFormats
                .Properties.Items.AddRange(ReportFormats.FormatNames)
                ' The first name is selected only when there are at least two. With exactly one
                ' name the combo holds that item but has no selection, and with none it stays
                ' empty.
                If .Properties.Items.Count > 1 Then .SelectedIndex = 0
            End With

            ' These three start hidden, and only reports 1, 5 and 20 turn one of them back on
            ' below, so every other report keeps them hidden.
            Panfranking.Visible = False
            panInward.Visible = False
            chkfirstTransmit.Visible = False
            ' Report numbers with no Case here, such as 11 to 14, 32, 33 and 45, change none of
            ' these controls and leave TmpReportFilePath and TmpReportFolderPath at whatever they
            ' held before. Cases that skip TmpReportFolderPath likewise keep its earlier value.
            Select Case GblRptID
                ' Each Case sets at least the window title and TmpReportFilePath, and most set the
                ' chkDate caption; the rest of each branch moves, shows or hides controls. Report
                ' 1 also shows chkfirstTransmit, hidden for all other reports just above.
                Case 1   'mapped Report
                    Me.Text = "Accounts mapped Report"
                    chkDate.Text = "Only Updated Records"
                    TmpReportFilePath = "Reports\CCMAccountMapped.repx"
                    TmpReportFolderPath = "Reports"
                    chkfirstTransmit.Visible = True

                    ' btnfilter is hidden here and in many later cases; reports that never touch
                    ' it keep its designer setting.
                    btnfilter.Visible = False

                Case 2   'Unmapped Report 

                    Me.Text = "Accounts Unmapped Report"
                    chkDate.Text = "Only Updated Records"
                    TmpReportFilePath = "Reports\CCMAccountNotMapped.repx"
                    TmpReportFolderPath = "Reports"
                    btnfilter.Visible = False
                Case 3   '   Pending Processed Report 

                    Me.Text = "Accounts Pending Processing Report"
                    chkDate.Text = "Only Updated Records"
                    TmpReportFilePath = "Reports\CCMAccountPendingProcessing.repx"
                    TmpReportFolderPath = "Reports"
                    btnfilter.Visible = False
                ' Case Is = 4 matches exactly 4, the same as Case 4. This report leaves btnfilter
                ' as it was.
                Case Is = 4   'Account Security Limits Report 

                    Me.Text = "Account Security Limits Report"
                    TmpReportFilePath = "Reports\ccmaccountsecuritylimits.repx"

                    TmpReportFolderPath = "Reports"
                    chkDate.Text = "Only Updated Records"
                Case 5           '   Inward Files 
                    ' Only this report shows panInward, and its option group starts at the first
                    ' choice.
                    panInward.Visible = True
                    rdoptionInward.SelectedIndex = 0
                    Me.Text = "Inward Files Report"
                    TmpReportFilePath = "Reports\CcmInwardFiles.repx"
                    TmpReportFolderPath = "Reports"
                    chkDate.Text = "Only Updated Records"

                Case 6   'Records with Error report 

                    Me.Text = "Transmit Records with Error report"
                    ' The same chkDate control carries a different option per report; only its
                    ' caption changes here, and its Checked state is left as it was.
                    chkDate.Text = "Include UCN and Branch Code"
                    TmpReportFilePath = "Reports\ccmrecordswitherror.repx"
                    TmpReportFolderPath = "Reports"

                Case 7   'Log 
                    Me.Text = "Log Report"
                    chkDate.Text = "Only Updated Records"
                    TmpReportFilePath = "Reports\ccmapexlog.repx"
                    TmpReportFolderPath = "Reports"


                Case 8   'Individual Transactions Auditor

                    ' Both branches set the same title and template path. Configuration entry 16
                    ' only changes the chkDate caption: "Only Updated Records" when it is "True"
                    ' in any letter case, and "Include Auditor History" otherwise.
                    If GblConfigValues(16) = "True" Then
                        Me.Text = "Individual Transactions Auditor"
                        chkDate.Text = "Only Updated Records"
                        TmpReportFilePath = "Reports\CCMReportDetailsAudit.repx"
                        TmpReportFolderPath = "Reports"
                    Else
                        Me.Text = "Individual Transactions Auditor"
                        chkDate.Text = "Include Auditor History"
                        TmpReportFilePath = "Reports\CCMReportDetailsAudit.repx"
                        TmpReportFolderPath = "Reports"
                    End If
                    btnfilter.Visible = False

                Case 9   'Transaction History
                    Me.Text = "Transaction History"
                    chkDate.Text = "Only Updated Records"
                    TmpReportFilePath = "Reports\CCMReportTransHistory.repx"
                    TmpReportFolderPath = "Reports"
                Case 10   'Date Wise Auditor Report
                    Me.Text = "Date Wise Auditor Report"
                    chkDate.Text = "Include UCN and Branch Code"
                    TmpReportFilePath = "Reports\CcmReportDateAudit.repx"
                    TmpReportFolderPath = "Reports"


                Case 15   'Individual Transaction History 
                    Me.Text = "Individual Transaction History"
                    chkDate.Text = "Include Transaction History"
                    TmpReportFilePath = "Reports\CCMLoanDetails.repx"
                    TmpReportFolderPath = "Reports"
                Case 16   'Group Wise Report
                    Me.Text = "Group Wise Report"
                    chkDate.Text = "Only Updated Records"
                    TmpReportFilePath = "Reports\CCMGroupwise.repx"
                    TmpReportFolderPath = "Reports"
                Case 17   'CCMDefaulter12months
                    Me.Text = "CCM Defaulter Report"
                    chkDate.Text = "Only Updated Records"
                    ' Report 17 turns the report combo into a dpd condition picker. Its five items
                    ' are appended after whatever CboReport already holds, and setting Text to
                    ' "DPSTATUS" shows the first of them. The label and combo are moved and the
                    ' date panel widened to 500 so they fit beside the dates.
                    lblreport.Text = "Cibil Condition(dpd):"
                    lblreport.Location = New System.Drawing.Point(285, 32)
                    CboReport.Location = New System.Drawing.Point(370, 29)
                    pandate.Size = New System.Drawing.Size(500, 53)
                    CboReport.Size = New System.Drawing.Size(130, 22)
                    CboReport.Visible = True
                    lblreport.Visible = True
                    CboReport.Properties.Items.Add("DPSTATUS")
                    CboReport.Properties.Items.Add("TIMES(days)")
                    Dim n4 As Integer = CboReport.Properties.Items.Add("Times(Months)")
                    Dim n1 As Integer = CboReport.Properties.Items.Add("Times(amount)")
                    CboReport.Properties.Items.Add("SECTIONS")
                    CboReport.Text = "DPSTATUS"
                    TmpReportFilePath = "Reports\CCMDefaulter12months.repx"
                    TmpReportFolderPath = "Reports"
                    btnfilter.Visible = False


                Case 18   'FRAUD HISTORY REPORT16

                    ' Only the to-date editor stays visible, relabelled "For Date ", so this
                    ' report asks for a single date. The hidden from-date editor still receives a
                    ' default value at the end of Formload.
                    ddpFromDate.Visible = False
                    lblFromdate.Visible = False
                    ddpTodate.Visible = False
                    lblTodate.Text = "For Date "
                    chkDate.Visible = False
                    Me.Text = "FRAUD HISTORY REPORT "
                    chkDate.Text = ""
                    TmpReportFilePath = "Reports\CCMFraudAuditHistory.repx"
                    TmpReportFolderPath = "Reports"

                Case 19   'Update Auditor
                    Me.Text = "Update Auditor Report"
                    chkDate.Text = "Only Updated Records"
                    TmpReportFilePath = "Reports\CCMReportUpdateAuditor.repx"
                    TmpReportFolderPath = "Reports"

                Case 20
                    ' Only report 20 shows Panfranking, and its option group starts at the first
                    ' choice.
                    Panfranking.Visible = True
                    rdOption.SelectedIndex = 0
                    Me.Text = "Acccount Security Limit by Franking Report"
                    chkDate.Text = "Only Updated Records"
                    TmpReportFilePath = "Reports\CcmReportFrank.repx"
                    TmpReportFolderPath = "Reports"
                Case 21
                    ' Report 21 is the one that gets the Email toolbar button set up above. It
                    ' assigns no TmpReportFolderPath, so the folder from any earlier assignment is
                    ' kept.
                    Me.Text = "Blocked Records Report"
                    chkDate.Text = "Include Category,Reason and Blocked Date"
                    TmpReportFilePath = "Reports\CcmReportBlocked.repx"

                Case 22
                    Me.Text = "Report on CNT relationship"
                    chkDate.Text = "Between Legal Entity and Thing"
                    TmpReportFilePath = "Reports\CcmreportRelation.repx"
                    TmpReportFolderPath = "Reports"

                Case 23
                    Me.Text = "Report on CNT relationship"
                    chkDate.Text = "Between Legal Entity and Change"
                    TmpReportFilePath = "Reports\ccmrelationshipledtochg.repx"
                    TmpReportFolderPath = "Reports"
                Case 24
                    Me.Text = " Customer Wise report"
                    chkDate.Text = "Only Updated Records"
                    TmpReportFilePath = "Reports\CCMCustomerWise.repx"
                    TmpReportFolderPath = "Reports"

                    ' Reports 24 and 25 swap the combos for the condition text box: ctxtCondition
                    ' and its label move into the date panel, widened to 500, and the report and
                    ' account-type controls are hidden. Both reports also get today as their
                    ' default date range.
                    lblCondition.Location = New System.Drawing.Point(285, 32)
                    ctxtCondition.Location = New System.Drawing.Point(370, 29)
                    pandate.Size = New System.Drawing.Size(500, 53)
                    lblCondition.Text = "Number of Accounts"
                    btnfilter.Visible = False
                    ctxtCondition.Visible = True
                    lblCondition.Visible = True
                    CboReport.Visible = False
                    lblreport.Visible = False
                    lblAcType.Visible = False
                    leAccountType.Visible = False

                Case 25
                    Me.Text = "Legal Entity Wise Report"
                    chkDate.Text = "Only Updated Records"
                    TmpReportFilePath = "Reports\ccmnumberofchg.repx"
                    TmpReportFolderPath = "Reports"
                    ' Same layout as report 24, with the condition label asking for the number of
                    ' change combinations.
                    lblCondition.Text = "Number of Change Combinations"
                    lblCondition.Location = New System.Drawing.Point(285, 32)
                    ctxtCondition.Location = New System.Drawing.Point(370, 29)
                    pandate.Size = New System.Drawing.Size(500, 53)
                    btnfilter.Visible = False
                    ctxtCondition.Visible = True
                    lblCondition.Visible = True
                    CboReport.Visible = False
                    lblreport.Visible = False
                    lblAcType.Visible = False
                    leAccountType.Visible = False

                Case 26
                    Me.Text = "Change Wise Auditor Report"
                    chkDate.Text = "Include UCN and Branch Code"
                    TmpReportFilePath = "Reports\CcmReportChgWise.repx"
                    TmpReportFolderPath = "Reports"
                    btnfilter.Visible = False
                Case 27
                    Me.Text = "Change Effective Date Check"
                    chkDate.Text = "Updated records for Transfer Letter"
                    TmpReportFilePath = "Reports\CcmReportChgEffDate.repx"
                    TmpReportFolderPath = "Reports"
                    btnfilter.Visible = False

                Case 28
                    Me.Text = "LE status Effective Date Check"
                    chkDate.Text = "Updated records for Transfer Letter"
                    TmpReportFilePath = "Reports\CcmReportLeEffDate.repx"
                    TmpReportFolderPath = "Reports"
                    btnfilter.Visible = False
                Case 29
                    Me.Text = "Accounts Pending NCCF Processing Report"
                    chkDate.Text = "Only Updated Records"
                    TmpReportFilePath = "Reports\CCMAccountPendingNCFF.repx"

                    TmpReportFolderPath = "Reports"
                    btnfilter.Visible = False
                    ' The window-format label and combo shift right to make room for the
                    ' report-type combo placed at 340,30 in a panel widened to 580. SelectedIndex
                    ' 1 picks "DPSTATUS" when the combo was empty before these four items were
                    ' added. This report defaults both dates to today.
                    lblwindowdef.Location = New System.Drawing.Point(295, 23)
                    cboStyleFormats.Location = New System.Drawing.Point(396, 21)
                    lblreport.Text = "Select Report Type"
                    lblreport.Visible = True
                    CboReport.Visible = True
                    Dim n1 As Integer = CboReport.Properties.Items.Add("Pending CCM Confirm")
                    Dim n2 As Integer = CboReport.Properties.Items.Add("DPSTATUS")
                    Dim n3 As Integer = CboReport.Properties.Items.Add("Statement")
                    Dim n4 As Integer = CboReport.Properties.Items.Add("Only Updated Records")
                    CboReport.SelectedIndex = 1
                    lblreport.Location = New System.Drawing.Point(282, 33)
                    CboReport.Location = New System.Drawing.Point(340, 30)
                    CboReport.Size = New System.Drawing.Size(150, 17)
                    pandate.Size = New System.Drawing.Size(580, 53)
                Case 30
                    Me.Text = "AMEND RECORDS BY UCC MODIFY NUMBER"
                    chkDate.Text = "Include Auditor History"
                    TmpReportFilePath = "Reports\CCMAccountzeroAudit.repx"
                    TmpReportFolderPath = "Reports"
                    ' The UCC text box and the chkinward check box join the date panel, widened to
                    ' 580. This report also defaults both dates to today.
                    lblmodifynumber.Location = New System.Drawing.Point(282, 33)
                    txtUccCode.Location = New System.Drawing.Point(340, 30)
                    pandate.Size = New System.Drawing.Size(580, 53)
                    chkinward.Location = New System.Drawing.Point(460, 30)
                    btnfilter.Visible = False
                    lblmodifynumber.Visible = True
                    txtUccCode.Visible = True
                    chkinward.Visible = True

                Case 31
                    Me.Text = "Account Security Limits History"
                    chkDate.Text = "Updated records for Transfer Letter"
                    TmpReportFilePath = "Reports\CCMAcType13changeReport.repx"
                    TmpReportFolderPath = "Reports"
                    btnfilter.Visible = False


                Case 34
                    Me.Text = "Audit Log "
                    chkDate.Text = "Only Updated Records"
                    TmpReportFilePath = "Reports\CcmReportAuditLog.repx"
                    TmpReportFolderPath = "Reports"
                    btnfilter.Visible = False

                Case 35
                    Me.Text = "Legal Entity Wise and Account Wise Report"
                    chkDate.Text = "Include UCC and Zero Code Entities Only"
                    TmpReportFilePath = "Reports\CcmReportLEAccountwise.repx"
                    TmpReportFolderPath = "Reports"
                    btnfilter.Visible = False

                Case 36
                    Me.Text = "Account Activity Status"
                    chkDate.Text = "Only Updated Records"
                    TmpReportFilePath = "Reports\CCMAccountActivity.repx"
                    TmpReportFolderPath = "Reports"
                    btnfilter.Visible = False

                Case 37
                    Me.Text = "Account wise Audit History"
                    chkDate.Text = "Include UCN and Branch Code"
                    TmpReportFilePath = "Reports\CCMAuditHistory.repx"
                    TmpReportFolderPath = "Reports"
                    btnfilter.Visible = False

                Case 38
                    Me.Text = "Legal Entity Audit"
                    chkDate.Text = "Matched and Unmatched Accounts"
                    TmpReportFilePath = "Reports\LegalEntityAudit.repx"
                    TmpReportFolderPath = "Reports"
                    btnfilter.Visible = False


                Case 39
                    Me.Text = "Legal Entity Audit By Type"
                    chkDate.Text = "Matched and Unmatched Accounts"
                    TmpReportFilePath = "Reports\LegalEntityAuditType.repx"
                    TmpReportFolderPath = "Reports"
                    btnfilter.Visible = False

                Case 40
                    Me.Text = "Account Others Report"
                    chkDate.Text = "Include Records with Modify Number"
                    TmpReportFilePath = "Reports\CCMAccountsOthers.repx"
                    TmpReportFolderPath = "Reports"
                    btnfilter.Visible = False

                Case 41  ' chkDate= Exclude Dormant Account
                    Me.Text = "Suppression List with Secondary ID's"
                    chkDate.Text = "Excluding Dormant Account"
                    TmpReportFilePath = "Reports\CcmReportAmlSuppression.repx"
                    TmpReportFolderPath = "Reports"
                    btnfilter.Visible = False


                Case 42
                    Me.Text = "Confirmation File Report"
                    chkDate.Text = "Only Updated Records"
                    TmpReportFilePath = "Reports\ccmconfirmfileCBL.repx"
                    TmpReportFolderPath = "Reports"
                    btnfilter.Visible = False

                Case 43

                    ' TmpReportFilePath holds the report title here rather than a path under
                    ' Reports.
                    Me.Text = "Cibil Segmentation Report"
                    chkDate.Text = "Cardholder Only"
                    TmpReportFilePath = "Cibil Segmentation Report"
                    TmpReportFolderPath = "Reports"
                    btnfilter.Visible = False

                Case 44
                    Me.Text = "Cibil Closure Report"

                    chkDate.Text = "DPD > 365 for Suit Filed Closures only"
                    TmpReportFilePath = "Reports\CibilClosure.repx"
                    TmpReportFolderPath = "Reports"
                    btnfilter.Visible = False


                Case 46
                    ' Layout matches report 29 but with five choices; SelectedIndex 1 picks "Only
                    ' Updated Records" when the combo started empty. Unlike 29, the dates come
                    ' from pcDatefrom and pcDateto.
                    Me.Text = "Transmit Records with Error report (UCC)"
                    TmpReportFilePath = "Reports\ccmDeverrUcc.repx"
                    TmpReportFolderPath = "Reports"
                    chkDate.Text = "Only Updated Records"
                    btnfilter.Visible = False
                    lblwindowdef.Location = New System.Drawing.Point(295, 23)
                    cboStyleFormats.Location = New System.Drawing.Point(396, 21)
                    lblreport.Text = "Select Report Type"
                    lblreport.Visible = True
                    CboReport.Visible = True
                    Dim n1 As Integer = CboReport.Properties.Items.Add("Pending CCM Confirm")
                    Dim n2 As Integer = CboReport.Properties.Items.Add("Only Updated Records")
                    Dim n3 As Integer = CboReport.Properties.Items.Add("DPSTATUS")
                    Dim n4 As Integer = CboReport.Properties.Items.Add("TIMES(days)")
                    Dim n5 As Integer = CboReport.Properties.Items.Add("SECTIONS")
                    CboReport.SelectedIndex = 1
                    lblreport.Location = New System.Drawing.Point(282, 33)
                    CboReport.Location = New System.Drawing.Point(340, 30)
                    CboReport.Size = New System.Drawing.Size(150, 17)
                    pandate.Size = New System.Drawing.Size(580, 53)
                Case 47
                    Me.Text = "Accounts Not Mapped To UCC"
                    chkDate.Text = "Only Updated Records"
                    TmpReportFilePath = "Reports\ccmLeNotMapped.repx"
                    ' Report 47 sets no folder path. Its combo offers Both or Cardholders Only,
                    ' and setting Text to "Both" shows the first.
                    lblreport.Text = "Select Report Type"
                    CboReport.Visible = True
                    lblreport.Visible = True
                    CboReport.Properties.Items.Add("Both")

                    Dim n2 As Integer = CboReport.Properties.Items.Add("Cardholders Only")
                    lblAcType.Visible = False
                    leAccountType.Visible = False

                    CboReport.Text = "Both"

                Case 48
                    Me.Text = "Account Wise Report"
                    chkDate.Text = "Only Updated Records"
                    TmpReportFilePath = "Reports\AccountWiseReport.repx"
                    ' Report 48 widens the panel to 680 and places the report combo, the
                    ' account-type lookup and the filter button in one row. The combo is cleared
                    ' first, then holds "Account Wise Report" and, only when configuration entry
                    ' 16 is "True", "Islamic"; acctype ends as 0 or 1, the index of the last item
                    ' added.
                    lblreport.Location = New System.Drawing.Point(290, 32)
                    CboReport.Location = New System.Drawing.Point(343, 29)
                    lblAcType.Location = New System.Drawing.Point(440, 32)
                    leAccountType.Location = New System.Drawing.Point(500, 29)
                    btnfilter.Location = New System.Drawing.Point(623, 7)
                    pandate.Size = New System.Drawing.Size(680, 53)
                    CboReport.Visible = True
                    lblreport.Visible = True
                    CboReport.Properties.Items.Clear()
                    Dim acctype As Integer = CboReport.Properties.Items.Add("Account Wise Report")
                    If GblConfigValues(16) = "True" Then
                        acctype = CboReport.Properties.Items.Add("Islamic")
                    End If
                    CboReport.Text = "Account Wise Report"
                    lblAcType.Visible = True
                    leAccountType.Visible = True
                Case 49

                    ' Reports 49, 50, 52 and 56 hide the report combo and the account-type lookup,
                    ' set no folder path, and otherwise set little beyond title, caption and
                    ' template.
                    Me.Text = "Matched Report"
                    chkDate.Text = "Only Updated Records"
                    TmpReportFilePath = "Reports\ccmMatchedRb.repx"
                    CboReport.Visible = False
                    lblreport.Visible = False
                    lblAcType.Visible = False
                    leAccountType.Visible = False

                Case 50

                    Me.Text = "Sharia NetWeigted CCS Report"
                    chkDate.Text = "Only Updated Records"
                    TmpReportFilePath = "Reports\CCMShariaNetweighted.repx"
                    CboReport.Visible = False
                    lblreport.Visible = False
                    lblAcType.Visible = False
                    leAccountType.Visible = False

                Case 51

                    ' Report 51 offers five finding types, starting at "Delayed Account Opening"
                    ' when the combo started empty. It hides the window-format picker, shows the
                    ' filter label, combo and text box, and starts with chkDate already ticked.
                    Me.Text = "Findings Report"
                    chkDate.Text = "Only Updated Records"
                    TmpReportFilePath = "Reports\CCMFindingsRb.repx"
                    lblreport.Text = "Select Report Type"
                    CboReport.Visible = True
                    lblreport.Visible = True
                    Dim n1 As Integer = CboReport.Properties.Items.Add("Delayed Account Opening")
                    Dim n2 As Integer = CboReport.Properties.Items.Add("Late Data Processing")
                    CboReport.Properties.Items.Add("Late File Movement for Outstation")
                    Dim n3 As Integer = CboReport.Properties.Items.Add("Fault Line Transfer Delay")
                    Dim n4 As Integer = CboReport.Properties.Items.Add("Irretrievable Reports")
                    CboReport.SelectedIndex = 0
                    lblwindowdef.Visible = False
                    cboStyleFormats.Visible = False
                    lblfilter.Visible = True
                    cboFilter.Visible = True
                    ctxtFilter.Visible = True
                    chkDate.Checked = True
                    lblAcType.Visible = False
                    leAccountType.Visible = False

                Case 52

                    Me.Text = "NCCF < 3 Lakh"
                    chkDate.Text = "Only Updated Records"
                    TmpReportFilePath = "Reports\CCMChangeReportRb.repx"

                    lblreport.Text = "Select Report Type"

                    ' lblreport got a caption just above but is hidden here, so that caption never
                    ' shows for this report.
                    CboReport.Visible = False
                    lblreport.Visible = False
                    lblAcType.Visible = False
                    leAccountType.Visible = False

                Case 53

                    ' Report 53 offers five types and selects the first. Like 51 it hides the
                    ' window-format picker and ticks chkDate, but it leaves the filter controls as
                    ' they were.
                    Me.Text = "Origination Report"
                    chkDate.Text = "Only Updated Records"
                    TmpReportFilePath = "Reports\OriginationReportRb.repx"
                    lblreport.Text = "Select Report Type"
                    CboReport.Visible = True
                    lblreport.Visible = True

                    Dim n1 As Integer = CboReport.Properties.Items.Add("Cibil Report")
                    Dim n2 As Integer = CboReport.Properties.Items.Add("Audit Report")
                    Dim n3 As Integer = CboReport.Properties.Items.Add("Late Data Processing")

                    Dim n4 As Integer = CboReport.Properties.Items.Add("Incomplete Dump ")

                    Dim n5 As Integer = CboReport.Properties.Items.Add("Dump with branch codes and enquiry")
                    CboReport.SelectedIndex = 0

                    lblwindowdef.Visible = False
                    cboStyleFormats.Visible = False
                    chkDate.Checked = True
                    lblAcType.Visible = False
                    leAccountType.Visible = False

                Case 54

                    Me.Text = "Legal Entity Type Matched Report"
                    chkDate.Text = "Only Updated Records"
                    TmpReportFilePath = "Reports\ccmabstractbylegaltype.repx"
                    btnfilter.Visible = False


                    ' Report 54 clears CboReport before adding its two items, so no items from
                    ' another report remain, and selects the first.
                    CboReport.Visible = True
                    lblreport.Visible = True
                    CboReport.Properties.Items.Clear()
                    CboReport.Properties.Items.Add("Legal Entity Type Matched Report")
                    Dim n2 As Integer = CboReport.Properties.Items.Add("Matched Entities")

                    CboReport.SelectedIndex = 0


                Case 55
                    ' Report 55 lists eight confirmation states in display order Unclaimed,
                    ' Claimed, Transmitted, Pending, Rejected, Corrected, Processed, Error;
                    ' SelectedIndex 0 picks Unclaimed if the combo started empty.
                    Me.Text = "Pending CCM Confirmation Report"
                    chkDate.Text = "Only Updated Records"
                    TmpReportFilePath = "Reports\ccmPendingConfirmRb.repx"
                    lblAcType.Visible = False
                    leAccountType.Visible = False
                    lblreport.Text = "Select Report Type"
                    CboReport.Visible = True
                    lblreport.Visible = True
                    Dim n1 As Integer = CboReport.Properties.Items.Add("Unclaimed")
                    Dim n2 As Integer = CboReport.Properties.Items.Add("Claimed")
                    Dim n5 As Integer = CboReport.Properties.Items.Add("Transmitted")
                    Dim n3 As Integer = CboReport.Properties.Items.Add("Pending")
                    Dim n4 As Integer = CboReport.Properties.Items.Add("Rejected")
                    Dim n6 As Integer = CboReport.Properties.Items.Add("Corrected")
                    Dim n7 As Integer = CboReport.Properties.Items.Add("Processed")
                    Dim n8 As Integer = CboReport.Properties.Items.Add("Error")
                    CboReport.SelectedIndex = 0

                Case 56
                    Me.Text = "Ageing Audit Report "
                    chkDate.Text = "Only Updated Records"
                    TmpReportFilePath = "Reports\ageinAuditbackdateRb.repx"
                    lblreport.Text = "Select Report Type"
                    CboReport.Visible = False
                    lblreport.Visible = False
                    lblAcType.Visible = False
                    leAccountType.Visible = False

                Case 57
                    ' Here the chkDate caption repeats the report title.
                    Me.Text = "CI2-LVB Report"
                    chkDate.Text = "CI2-LVB Report"
                    TmpReportFilePath = "Reports\CCMCI2-LVBRb.repx"
                    lblreport.Text = "Select Report Type"
                    CboReport.Visible = False
                    lblreport.Visible = False
                    lblAcType.Visible = False
                    leAccountType.Visible = False
                    btnfilter.Visible = False
                Case 58
                    Me.Text = "Account Vs Cibil report"
                    chkDate.Text = "Only Updated Records"
                    TmpReportFilePath = "Reports\AccountvsCibil.repx"
                    lblreport.Text = "Select Report Type"
                    CboReport.Visible = False
                    lblreport.Visible = False
                    lblAcType.Visible = False
                    leAccountType.Visible = False
                    btnfilter.Visible = False
                Case 59

                    Me.Text = "Account vs DpSMPLRECREPI report"
                    chkDate.Text = "Account vs DpSMPLRECREPI"
                    ' TmpReportFilePath is set to the report title text, as in reports 43 and 68
                    ' to 72.
                    TmpReportFilePath = "Account vs DpSMPLRECREPI"
                    lblreport.Text = "Select Report Type"
                    CboReport.Visible = False
                    lblreport.Visible = False
                    lblAcType.Visible = False
                    leAccountType.Visible = False
                    btnfilter.Visible = False

                Case 60

                    Me.Text = "Cibil Data Frequency Report"
                    ' From report 60 on, chkDate is hidden, so its caption is set but never shown.
                    ' Report 60 also hides the window-format picker.
                    chkDate.Visible = False
                    chkDate.Text = "Exclude Dormant SB/CA report"
                    TmpReportFilePath = "Reports\CcmDataFrequency.repx"
                    lblreport.Text = "Select Report Type"
                    CboReport.Visible = False
                    lblreport.Visible = False
                    lblAcType.Visible = False
                    leAccountType.Visible = False
                    btnfilter.Visible = False
                    lblwindowdef.Visible = False
                    cboStyleFormats.Visible = False
                Case 61

                    ' Report 61 uses the same template as report 60 and offers Statement or Only
                    ' Updated Records, starting at the second when the combo began empty. The date
                    ' labels and editors move up and the panel is set to 480 wide.
                    Me.Text = "Cibil Initial Audit Report"
                    chkDate.Visible = False
                    chkDate.Text = "Exclude Dormant SB/CA report"
                    TmpReportFilePath = "Reports\CcmDataFrequency.repx"
                    lblreport.Text = "Select Report Type"
                    lblreport.Visible = True
                    CboReport.Visible = True
                    Dim n1 As Integer = CboReport.Properties.Items.Add("Statement")
                    Dim n2 As Integer = CboReport.Properties.Items.Add("Only Updated Records")
                    CboReport.SelectedIndex = 1
                    lblAcType.Visible = False
                    leAccountType.Visible = False
                    btnfilter.Visible = False
                    lblwindowdef.Visible = False
                    cboStyleFormats.Visible = False
                    lblreport.Location = New System.Drawing.Point(285, 23)

                    lblFromdate.Location = New System.Drawing.Point(5, 17)

                    lblTodate.Location = New System.Drawing.Point(145, 17)

                    ddpFromDate.Location = New System.Drawing.Point(38, 14)

                    ddpTodate.Location = New System.Drawing.Point(165, 14)
                    CboReport.Location = New System.Drawing.Point(333, 20)
                    CboReport.Size = New System.Drawing.Size(150, 17)
                    pandate.Size = New System.Drawing.Size(480, 53)

                Case 62


                    ' Reports 62, 64, 66, 67 and 69 to 72 share this compact layout: every
                    ' optional control hidden and the date labels and editors moved up near the
                    ' top of the panel.
                    Me.Text = "Ledger Balance "
                    chkDate.Visible = False
                    chkDate.Text = "Exclude Dormant SB/CA report"
                    TmpReportFilePath = "Reports\CCMLedgerbal.repx"
                    lblreport.Text = "Select Report Type"
                    lblreport.Visible = False
                    CboReport.Visible = False
                    lblAcType.Visible = False
                    leAccountType.Visible = False
                    btnfilter.Visible = False
                    lblwindowdef.Visible = False
                    cboStyleFormats.Visible = False
                    lblFromdate.Location = New System.Drawing.Point(5, 7)
                    lblTodate.Location = New System.Drawing.Point(145, 7)
                    ddpFromDate.Location = New System.Drawing.Point(36, 5)
                    ddpTodate.Location = New System.Drawing.Point(165, 5)


                Case 63
                    Dim filecondition As String = ""
                    Me.Text = "Natwt Cibil report"
                    chkDate.Visible = False
                    chkDate.Text = "Exclude Dormant SB/CA report"
                    TmpReportFilePath = "Reports\CCMNatwt.repx"
                    lblreport.Text = "Select Report Type"
                    lblreport.Visible = True
                    CboReport.Visible = True
                    lblAcType.Visible = True
                    leAccountType.Visible = True
                    btnfilter.Visible = False
                    lblwindowdef.Visible = False
                    cboStyleFormats.Visible = False
                    ' Report 63 shrinks the date panel to 286 by 35 and lines up the report combo,
                    ' offering All or Single and starting at All, and the account-type lookup,
                    ' relabelled "Account Type", to its right. Its dates default to today.
                    pandate.Size = New System.Drawing.Size(286, 35)
                    lblreport.Location = New System.Drawing.Point(290, 12)

                    lblFromdate.Location = New System.Drawing.Point(5, 7)
                    lblTodate.Location = New System.Drawing.Point(145, 7)
                    ddpFromDate.Location = New System.Drawing.Point(36, 5)
                    ddpTodate.Location = New System.Drawing.Point(165, 5)
                    CboReport.Location = New System.Drawing.Point(330, 10)
                    CboReport.Size = New System.Drawing.Size(170, 22)
                    lblAcType.Location = New System.Drawing.Point(515, 12)
                    leAccountType.Size = New System.Drawing.Size(170, 22)

                    leAccountType.Location = New System.Drawing.Point(550, 10)
                    CboReport.Properties.Items.Add("All")
                    Dim n3 As Integer = CboReport.Properties.Items.Add("Single")
                    CboReport.SelectedIndex = 0
                    lblAcType.Text = "Account Type"

                Case 64


                    Me.Text = "Natwt Excel Report "
                    chkDate.Visible = False
                    chkDate.Text = "Exclude Dormant SB/CA report"
                    TmpReportFilePath = "Reports\CcmNatwtExcel.repx"
                    lblreport.Text = "Select Report Type"
                    lblreport.Visible = False
                    CboReport.Visible = False
                    lblAcType.Visible = False
                    leAccountType.Visible = False
                    btnfilter.Visible = False
                    lblwindowdef.Visible = False
                    cboStyleFormats.Visible = False
                    lblFromdate.Location = New System.Drawing.Point(5, 7)
                    lblTodate.Location = New System.Drawing.Point(145, 7)

                    ddpFromDate.Location = New System.Drawing.Point(36, 5)
                    ddpTodate.Location = New System.Drawing.Point(165, 5)

                Case 65


                    Me.Text = "UAT log report "
                    chkDate.Visible = False
                    chkDate.Text = "Exclude Dormant SB/CA report"
                    TmpReportFilePath = "Reports\Ccmuatchaitenlog.repx"
                    lblreport.Text = "Select Report Type"
                    lblreport.Visible = True
                    CboReport.Visible = True
                    ' This caption replaces the "Select Report Type" set just above.
                    lblreport.Text = "Total Records count"

                    lblAcType.Visible = False
                    leAccountType.Visible = False
                    btnfilter.Visible = False
                    lblwindowdef.Visible = False
                    cboStyleFormats.Visible = False
                    lblFromdate.Location = New System.Drawing.Point(5, 9)
                    lblTodate.Location = New System.Drawing.Point(145, 9)
                    ddpFromDate.Location = New System.Drawing.Point(36, 5)
                    ddpTodate.Location = New System.Drawing.Point(165, 5)
                    lblreport.Location = New System.Drawing.Point(290, 14)
                    CboReport.Location = New System.Drawing.Point(330, 10)
                    CboReport.Size = New System.Drawing.Size(170, 22)
                    ' Only report 65 sets the date panel's border style here.
                    pandate.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.Default

                    Dim dts As DataTable
                    Dim drx As DataRow
                    Dim query1 As String = ""

                    ' The combo is filled with each distinct date from CCMUatchaitenlog, newest
                    ' first.
                    query1 = "select distinct date from CCMUatchaitenlog order by date desc    "

                    ' In UAT this query gets the same EnvironmentKey text and EncryptSql step as
                    ' at the top of Formload, and GblEnvironmentkey takes a new Rnd value.
                    If GblEnvironment = "UAT" Then
                        GblEnvironmentkey = Rnd()
                        query1 = query1 & " and EnvironmentKey = " & GblEnvironmentkey
                        Logger.WriteLog(LogCategory.Information, "UAT Formload Query Before Decryption: " & query1)
                        query1 = CommonCryptoEngine.EncryptSql(query1, "YOUR_SQL_ENCRYPTION_KEY")
                        Logger.WriteLog(LogCategory.Information, "UAT Formload Query After  Decryption: " & query1)
                    End If

                    ' There is no Nothing check on dts: if CustomSelect returns Nothing, reading
                    ' dts.Rows throws, the Catch logs it, and the date editor setup at the end of
                    ' Formload is not applied.
                    dts = CustomSelect(query1, ConnectionType, ExecutonPlatform, ApexPorts(0), SqlErrMessage, GblEnvironment)
                    For Each drx In dts.Rows
                        ' Each raw cell value is added as an item, so the items keep whatever type
                        ' the date column has; no item is selected.
                        Dim n2 As Integer = CboReport.Properties.Items.Add(drx("date"))
                    Next


                Case 66


                    Me.Text = "Dump wise report "
                    chkDate.Visible = False
                    chkDate.Text = "Exclude Dormant SB/CA report"
                    ' Report 66 uses the same template as report 65 but none of its combo setup.
                    TmpReportFilePath = "Reports\Ccmuatchaitenlog.repx"
                    lblreport.Text = "Select Report Type"
                    lblreport.Visible = False
                    CboReport.Visible = False
                    lblAcType.Visible = False
                    leAccountType.Visible = False
                    btnfilter.Visible = False
                    lblwindowdef.Visible = False
                    cboStyleFormats.Visible = False
                    lblFromdate.Location = New System.Drawing.Point(5, 7)
                    lblTodate.Location = New System.Drawing.Point(145, 7)
                    ddpFromDate.Location = New System.Drawing.Point(36, 5)
                    ddpTodate.Location = New System.Drawing.Point(165, 5)

                Case 67

                    Me.Text = "Neg file  Report"
                    chkDate.Visible = False
                    chkDate.Text = "Exclude Dormant SB/CA report"
                    TmpReportFilePath = "Reports\CCMNEGFILE.repx"
                    lblreport.Text = "Select Report Type"
                    lblreport.Visible = False
                    CboReport.Visible = False
                    lblAcType.Visible = False

                    leAccountType.Visible = False
                    btnfilter.Visible = False
                    lblwindowdef.Visible = False
                    cboStyleFormats.Visible = False
                    lblFromdate.Location = New System.Drawing.Point(5, 7)
                    lblTodate.Location = New System.Drawing.Point(145, 7)

                    ddpFromDate.Location = New System.Drawing.Point(36, 5)
                    ddpTodate.Location = New System.Drawing.Point(165, 5)

                Case 68
                    ' Report 68 hides the whole date panel and both editors, yet the editors still
                    ' receive default values and are enabled below.
                    Me.Text = "Dump Date Report"
                    chkDate.Visible = False
                    chkDate.Text = "Exclude Dormant SB/CA report"
                    TmpReportFilePath = "Dump Date Report"
                    lblreport.Text = "Select Report Type"
                    lblreport.Visible = False
                    CboReport.Visible = False
                    lblAcType.Visible = False
                    leAccountType.Visible = False
                    btnfilter.Visible = False
                    lblwindowdef.Visible = False
                    cboStyleFormats.Visible = False
                    lblFromdate.Location = New System.Drawing.Point(5, 7)
                    lblTodate.Location = New System.Drawing.Point(145, 7)
                    ddpFromDate.Location = New System.Drawing.Point(36, 5)
                    ddpTodate.Location = New System.Drawing.Point(165, 5)
                    lblFromdate.Visible = False
                    lblTodate.Visible = False
                    ddpFromDate.Visible = False
                    ddpTodate.Visible = False
                    pandate.Visible = False

                Case 69

                    Me.Text = "Additional Attributes report "
                    chkDate.Visible = False
                    chkDate.Text = "Exclude Dormant SB/CA report"
                    ' The report title text is stored as the template path.
                    TmpReportFilePath = "Additional Attributes report "
                    lblreport.Text = "Select Report Type"
                    lblreport.Visible = False
                    CboReport.Visible = False
                    lblAcType.Visible = False
                    leAccountType.Visible = False
                    btnfilter.Visible = False
                    lblwindowdef.Visible = False
                    cboStyleFormats.Visible = False
                    lblFromdate.Location = New System.Drawing.Point(5, 7)
                    lblTodate.Location = New System.Drawing.Point(145, 7)

                    ddpFromDate.Location = New System.Drawing.Point(36, 5)
                    ddpTodate.Location = New System.Drawing.Point(165, 5)

                Case 70
                    Me.Text = "Key Info  Report"
                    chkDate.Visible = False
                    chkDate.Text = "Exclude Dormant SB/CA report"
                    TmpReportFilePath = "Key Info  Report"
                    lblreport.Text = "Select Report Type"
                    lblreport.Visible = False
                    CboReport.Visible = False
                    lblAcType.Visible = False
                    leAccountType.Visible = False
                    btnfilter.Visible = False
                    lblwindowdef.Visible = False
                    cboStyleFormats.Visible = False
                    lblFromdate.Location = New System.Drawing.Point(5, 7)
                    lblTodate.Location = New System.Drawing.Point(145, 7)

                    ddpFromDate.Location = New System.Drawing.Point(36, 5)
                    ddpTodate.Location = New System.Drawing.Point(165, 5)

                Case 71

                    Me.Text = "On us report "
                    chkDate.Visible = False
                    chkDate.Text = "Exclude Dormant SB/CA report"
                    TmpReportFilePath = "On us report "
                    lblreport.Text = "Select Report Type"
                    lblreport.Visible = False
                    CboReport.Visible = False
                    lblAcType.Visible = False
                    leAccountType.Visible = False
                    btnfilter.Visible = False
                    lblwindowdef.Visible = False
                    cboStyleFormats.Visible = False
                    lblFromdate.Location = New System.Drawing.Point(5, 7)
                    lblTodate.Location = New System.Drawing.Point(145, 7)

                    ddpFromDate.Location = New System.Drawing.Point(36, 5)
                    ddpTodate.Location = New System.Drawing.Point(165, 5)
                Case 72
                    ' Report 72 is the last Case; like 69 to 71 it stores its title as
                    ' TmpReportFilePath.
                    Me.Text = "Main Account Report"
                    chkDate.Visible = False
                    chkDate.Text = "Exclude Dormant SB/CA report"
                    TmpReportFilePath = "Main Account Report"
                    lblreport.Text = "Select Report Type"
                    lblreport.Visible = False
                    CboReport.Visible = False
                    lblAcType.Visible = False
                    leAccountType.Visible = False
                    btnfilter.Visible = False
                    lblwindowdef.Visible = False
                    cboStyleFormats.Visible = False
                    lblFromdate.Location = New System.Drawing.Point(5, 7)
                    lblTodate.Location = New System.Drawing.Point(145, 7)

                    ddpFromDate.Location = New System.Drawing.Point(36, 5)
                    ddpTodate.Location = New System.Drawing.Point(165, 5)
            End Select

            ' Enter moves focus from each date editor to the next control, and the
            ' DateTimeAdvancingCaret mask moves the caret to the next date part once one is
            ' complete.
            ddpFromDate.EnterMoveNextControl = True
            ddpTodate.EnterMoveNextControl = True
            ddpFromDate.Properties.Mask.MaskType = MaskType.DateTimeAdvancingCaret
            ddpTodate.Properties.Mask.MaskType = MaskType.DateTimeAdvancingCaret
            ' These lines run for every report after its Case. UsrRptComFilter1 is always hidden
            ' and both date editors are enabled, even for report 68 where they are invisible.
            UsrRptComFilter1.Visible = False
            ddpFromDate.Enabled = True
            ddpTodate.Enabled = True
            Select Case GblRptID

                ' Reports 24, 25, 29, 30 and 63 open with both the from and to dates set to today.
                ' Every other report, including numbers with no Case above, takes its range from
                ' the globals pcDatefrom and pcDateto.
                Case 24, 25, 29, 30, 63
                    ddpFromDate.EditValue = System.DateTime.Today
                    ddpTodate.EditValue = System.DateTime.Today
                Case Else
                    ddpFromDate.EditValue = pcDatefrom
                    ddpTodate.EditValue = pcDateto

            End Select

        Catch ex As Exception
            ' ExceptionLogging receives the exception and this form. Controls set before the
            ' failure keep their new values, and the rest keep what they had.
            ExceptionLogging(ex, Me)
        End Try

    End Function


End Class
