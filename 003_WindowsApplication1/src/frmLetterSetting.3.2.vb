' Sets up the grids of the letter-setting form and fills them from per-firm text and RTF files
' once a firm is picked. gridsetting builds fixed rows for the field, option, compliance and DP
' grids by running UNION ALL queries against DUAL, so each grid starts with a known row count and
' order. The per-firm loaders then write file lines into those rows by position. Picking a firm in
' leFirmName, whose lookup list is filled once when its handle is created, fires the Closed
' handler, which loads the body and footer RTF pair chosen by mnMenuIndex and then the compliance,
' DP, link and header settings. The files live under gcApplPath\lettersetting and are named by a
' prefix plus the selected firm number, and Option Compare Text makes the string comparisons here
' case-insensitive.
Option Compare Text
Imports System.IO
Imports System.Text
Imports System.ComponentModel
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraEditors.Controls
Partial Public Class frmLetterSetting
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Builds the starting contents of all four grids. It must run before the load routines, since
    ''' they address rows by index and rely on the rows created here.
    ''' </summary>
    Private Sub gridsetting()
        Dim Strsql As String = ""
        Dim strErrMsg As String = ""
        Dim dtGrid As DataTable
        Try

            ' The shared checkbox editor stores 1 and 0 as Decimal, and a null cell shows grayed
            ' and counts as 0, so the Select columns bound to it hold numeric flags.
            With repochkclient
                .ValueChecked = CDec(1)
                .ValueUnchecked = CDec(0)
                .NullStyle = DevExpress.XtraEditors.Controls.StyleIndeterminate.Grayed
                .NullText = CDec(0)
                .ValueGrayed = CDec(0)
            End With

            Strsql = ""
            strErrMsg = ""
            Strsql = ""
            ' Each UNION ALL branch selects constants from DUAL, so the query returns one row per
            ' field in exactly this order. Fields is the shown label, CFIELD the hidden column
            ' code, and Select the 0/1 flag. The row order matters to grvwSetting_ShowingEditor,
            ' which locks rows by position.
            Strsql = Strsql & "select 'STD ISD Code' as ""Fields"" ,'CSTDISDCODE' as ""CFIELD"", 0 as ""Select"" From Dual "
            Strsql = Strsql & "Union All select 'Mobile No.' as ""Fields"" ,'CMOBILENUMBER' as ""CFIELD"", 0 as ""Select"" From Dual "
            Strsql = Strsql & "Union All select 'Office No.' as ""Fields"" ,'COFFICENUMBER' as ""CFIELD"", 0 as ""Select"" From Dual "
            Strsql = Strsql & "Union All select 'Fax No.' as ""Fields"" ,'CFAXNUMBER' as ""CFIELD"", 0 as ""Select"" From Dual "
            Strsql = Strsql & "Union All select 'PAN No.' as ""Fields"" ,'CPANNUMBER' as ""CFIELD"", 0 as ""Select"" From Dual "
            Strsql = Strsql & "Union All select 'DOB' as ""Fields"" ,'DDATEOFBIRTH' as ""CFIELD"", 0 as ""Select"" From Dual "
            Strsql = Strsql & "Union All select 'Country' as ""Fields"",'CCLIENTCOUNTRY' as ""CFIELD"" , 0 as ""Select"" From Dual "
            Strsql = Strsql & "Union All select 'State' as ""Fields"",'CCLIENTSTATE' as ""CFIELD"" , 0 as ""Select"" From Dual "
            Strsql = Strsql & "Union All select 'City' as ""Fields"",'CCLIENTCITY' as ""CFIELD"" , 0 as ""Select"" From Dual "
            Strsql = Strsql & "Union All select 'Pin' as ""Fields"",'CCLIENTPIN' as ""CFIELD"" , 0 as ""Select"" From Dual "
            Strsql = Strsql & "Union All select 'Corres. Add1' as ""Fields "" ,'CCORROSADDRESS1' as ""CFIELD"", 0 as ""Select"" From Dual "
            Strsql = Strsql & "Union All select 'Corres. Add2' as ""Fields"" ,'CCORROSADDRESS2' as ""CFIELD"", 0 as ""Select"" From Dual "
            Strsql = Strsql & "Union All select 'Corres. Add3' as ""Fields"" ,'CCORROSADDRESS3' as ""CFIELD"", 0 as ""Select"" From Dual "
            Strsql = Strsql & "Union All select 'Corres. Country' as ""Fields"" ,'CCORROSCOUNTRY' as ""CFIELD"", 0 as ""Select"" From Dual "
            Strsql = Strsql & "Union All select 'Corres. State' as ""Fields"" ,'CCORROSSTATE' as ""CFIELD"", 0 as ""Select"" From Dual "
            Strsql = Strsql & "Union All select 'Corres. City' as ""Fields"",'CCORROSCITY ' as ""CFIELD"" , 0 as ""Select"" From Dual "
            Strsql = Strsql & "Union All select 'Corres. Pin' as ""Fields"" ,'CCORROSPIN' as ""CFIELD"", 0 as ""Select"" From Dual "
            Strsql = Strsql & "Union All select 'Res. No.' as ""Fields"" ,'CRESNUMBER' as ""CFIELD"", 0 as ""Select"" From Dual "
            Strsql = Strsql & "Union All select 'Branch' as ""Fields"" ,'CCOMMONBRANCHCODE' as ""CFIELD"", 0 as ""Select"" From Dual "
            Strsql = Strsql & "Union All select 'A/c Opening Date' as ""Fields"" ,'DTRANSMITDATE' as ""CFIELD"", 0 as ""Select"" From Dual "
            ' gcDataString(0) picks the connection. Error text comes back through strErrMsg, which
            ' this method does not inspect.
            dtGrid = ModDataCall.LD_DataTable(Strsql, gcUserId, gcUserPass, gcDataString(0), strErrMsg)
            ' The grid is bound and set up only when rows came back. Columns are addressed by
            ' position: 0 is the read-only label, 1 the hidden code and 2 the checkbox.
            If dtGrid IsNot Nothing AndAlso dtGrid.Rows.Count > 0 Then
                gcSetting.DataSource = dtGrid.DefaultView
                With grvwSetting
                    .Columns(2).ColumnEdit = repochkclient
                    .Columns(1).Visible = False
                    .Columns(0).OptionsColumn.AllowEdit = False
                    generalmodule.DisableGridFeatures(grvwSetting)
                End With
            End If
            Strsql = ""
            ' Option rows for the links grid: the option label, the Select flag and an empty links
            ' text that loadLinkSetting fills later. The file's data lines map onto these rows in
            ' this order.
            Strsql = Strsql & " select 'BackOffice' as ""option"" , 0 as ""Select"",'' as ""links"" From Dual "
            Strsql = Strsql & " Union All select 'Trading Login' as ""option"" , 0 as ""Select"" ,'' as ""links"" From Dual "
            Strsql = Strsql & " Union All select 'Dp Login.' as ""option"" , 0 as ""Select"" ,'' as ""links"" From Dual "
            Strsql = Strsql & " Union All select 'Show Annexure' as ""option"" , 0 as ""Select"" ,'' as ""links"" From Dual "
            Strsql = Strsql & " Union All select 'Show Compliance Details' as ""option"" , 0 as ""Select"" ,'' as ""links"" From Dual "
            Strsql = Strsql & " Union All select 'Show Exchange' as ""option"" , 0 as ""Select"" ,'' as ""links"" From Dual "
            Strsql = Strsql & " Union All select 'Show DP Particulars' as ""option"" , 0 as ""Select"" ,'' as ""links"" From Dual "
            Strsql = Strsql & " Union All select 'Show Company Name' as ""option"" , 0 as ""Select"" ,'' as ""links"" From Dual "
            Strsql = Strsql & " Union All select 'Show Company Address' as ""option"" , 0 as ""Select"" ,'' as ""links"" From Dual "
            Strsql = Strsql & " Union All select 'Username-Terminal ID' as ""option"" , 0 as ""Select"" ,'' as ""links"" From Dual "
            Strsql = Strsql & " Union All select 'Password' as ""option"" , 0 as ""Select"" ,'' as ""links"" From Dual "
            Strsql = Strsql & " Union All select 'Show Annexure on new page' as ""option"" , 0 as ""Select"" ,'' as ""links"" From Dual "
            Strsql = Strsql & " Union All select 'Show Login Details on new page' as ""option"" , 0 as ""Select"" ,'' as ""links"" From Dual "
            Strsql = Strsql & " Union All select 'Show Default Matter & Footer' as ""option"" , 0 as ""Select"" ,'' as ""links"" From Dual "
            Strsql = Strsql & " Union All select 'Show Margin Accounts Details' as ""option"" , 0 as ""Select"" ,'' as ""links"" From Dual "
            Strsql = Strsql & " Union All select 'Jobbing Brokerage' as ""option"" , 0 as ""Select"",'' as ""links"" From Dual "
            Strsql = Strsql & " Union All select 'Delivery Brokerage' as ""option"" , 0 as ""Select"",'' as ""links"" From Dual "
            Strsql = Strsql & " Union All select 'Derivatives Brokerage' as ""option"" , 0 as ""Select"",'' as ""links"" From Dual "
            Strsql = Strsql & " Union All select 'Segment' as ""option"" , 0 as ""Select"",'' as ""links"" From Dual "
            Strsql = Strsql & " Union All select 'Show Company Logo' as ""option"" , 0 as ""Select"" ,'' as ""links"" From Dual "
            Strsql = Strsql & " Union All select 'Top Margin' as ""option"" , 0 as ""Select"" ,'' as ""links"" From Dual "
            Strsql = Strsql & " Union All select 'Bottom Margin' as ""option"" , 0 as ""Select"" ,'' as ""links"" From Dual "
            dtGrid = ModDataCall.LD_DataTable(Strsql, gcUserId, gcUserPass, gcDataString(0), strErrMsg)
            gclinks.DataSource = dtGrid.DefaultView
            ' Here the Select flag is column 1, because option is column 0.
            grvwLinks.Columns(1).ColumnEdit = repochkclient
            grvwLinks.Columns(0).OptionsColumn.AllowEdit = False
            ' loading compliance details in grid
            Strsql = ""
            ' Three blank rows numbered 1 to 3 give the compliance grid fixed slots. Users type
            ' into them, and loadComplianceSetting overwrites them by position.
            Strsql = Strsql & " select 1 as ""SrNo"",'' as ""Name"" , '' as ""EmailID"",'' as ""ContactNo."" , '' as ""Segments"" From Dual "
            Strsql = Strsql & " Union All select 2 as ""SrNo"",'' as ""Name"" , '' as ""EmailID"",'' as ""ContactNo."" , '' as ""Segments"" From Dual "
            Strsql = Strsql & " Union All select 3 as ""SrNo"",'' as ""Name"" , '' as ""EmailID"",'' as ""ContactNo."" , '' as ""Segments"" From Dual "
            dtGrid = ModDataCall.LD_DataTable(Strsql, gcUserId, gcUserPass, gcDataString(0), strErrMsg)
            gcCompliance.DataSource = dtGrid.DefaultView
            ' Every column except SrNo stays editable, so the numbering cannot be changed from the
            ' grid.
            grvwCompliance.OptionsBehavior.Editable = True
            grvwCompliance.Columns(0).OptionsColumn.AllowEdit = False

            ' loading the DP setting in grid
            Strsql = ""
            ' Four blank slots for DP details, which loaddpSetting fills in file order.
            Strsql = Strsql & " select 1 as ""SrNo"",'' as ""EXCHANGE"" , '' as ""CMBPID"",'' as ""CMNAME""  From Dual "
            Strsql = Strsql & " Union All select 2 as ""SrNo"",'' as ""EXCHANGE"" , '' as ""CMBPID"",'' as ""CMNAME""  From Dual "
            Strsql = Strsql & " Union All select 3 as ""SrNo"",'' as ""EXCHANGE"" , '' as ""CMBPID"",'' as ""CMNAME""  From Dual "
            Strsql = Strsql & " Union All select 4 as ""SrNo"",'' as ""EXCHANGE"" , '' as ""CMBPID"",'' as ""CMNAME""  From Dual "

            dtGrid = ModDataCall.LD_DataTable(Strsql, gcUserId, gcUserPass, gcDataString(0), strErrMsg)
            grconDP.DataSource = dtGrid.DefaultView
            grvwDP.OptionsBehavior.Editable = True
            grvwDP.Columns(0).OptionsColumn.AllowEdit = False

        Catch ex As Exception
            ' A failure in any query or in any column setup stops the rest of the setup, so the
            ' grids after it may stay unbound.
            CatchOperations(ex, Me)
        End Try

    End Sub

    ''' <summary>
    ''' Reads links&lt;firm&gt;.txt and writes each data line's flag and link text into the
    ''' links-grid row at the same position. Only lines that are not skipped are counted.
    ''' </summary>
    Private Sub loadLinkSetting()
        Dim filecontent As String
        Dim objreader As StreamReader
        Dim rowindex As Integer
        Dim Strsql As String = ""
        Dim filename As String = String.Empty
        Try
            rowindex = 0
            Strsql = ""
            filename = String.Empty
            ' EditValue holds the firm number (the lookup's ValueMember), so firm 7 gives
            ' gcApplPath\lettersetting\links7.txt. If the value is blank, filename stays empty and
            ' the existence check below fails.
            If leFirmName.EditValue.ToString.Trim <> "" Then
                Strsql = leFirmName.EditValue.ToString.Trim
                filename = gcApplPath & "\lettersetting\links" & Strsql & ".txt"
            End If
            ' Exit Sub inside the Try still runs Finally. objreader is Nothing at that point, so
            ' nothing is closed.
            If File.Exists(filename) = False Then
                DevExpress.XtraEditors.XtraMessageBox.Show("The File " & filename & " does not exist.", "ZENSATRO - " & Me.Text)
                Exit Sub
            End If

            ' The file is read with code page 1252, so it must be written in that encoding for
            ' non-ASCII text to come back unchanged.
            objreader = New StreamReader(filename, Encoding.GetEncoding(1252))
            Do
                filecontent = objreader.ReadLine
                If filecontent Is Nothing Then Exit Do 'endof reading
                ' A line starting with a comma ends reading, even if more lines follow it.
                If filecontent.Substring(0, 1) = "," Then Exit Do
                ' Lines starting with P, or p because of Option Compare Text, are skipped and do
                ' not advance rowindex.
                If filecontent.Substring(0, 1) = "P" Then
                Else
                    If filecontent Is Nothing = False Then
                        Dim temp() As String
                        temp = filecontent.Split(",")
                        ' The field is compared with the number 1, so VB converts the text to a
                        ' number: "1" sets the flag and "0" clears it. Text that is not numeric
                        ' raises an error that goes to CatchOperations and ends the load. For
                        ' example, the line "BackOffice,1,abc" puts Select 1 and links "abc" into
                        ' row 0.
                        If temp(1).ToString = 1 Then
                            grvwLinks.SetRowCellValue(rowindex, "Select", 1)
                        Else
                            grvwLinks.SetRowCellValue(rowindex, "Select", 0)
                        End If
                        grvwLinks.SetRowCellValue(rowindex, "links", temp(2).ToString)
                        ' Rows advance only on data lines, so the Nth data line lands on the Nth
                        ' option row that gridsetting built.
                        rowindex = rowindex + 1
                    End If
                End If
            Loop While filecontent Is Nothing = False
            objreader.Close()

        Catch ex As Exception
            CatchOperations(ex, Me)
        Finally
            If objreader IsNot Nothing Then objreader.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Reads compliance&lt;firm&gt;.txt and fills the compliance rows in the order of the lines in
    ''' the file.
    ''' </summary>
    Private Sub loadComplianceSetting()
        Dim filecontent As String
        Dim objreader As StreamReader
        Dim rowindex As Integer
        Dim Strsql As String = ""
        Dim filename As String = String.Empty
        Try
            rowindex = 0
            Strsql = ""
            filename = String.Empty
            If leFirmName.EditValue.ToString.Trim <> "" Then
                Strsql = leFirmName.EditValue.ToString.Trim

                filename = gcApplPath & "\lettersetting\compliance" & Strsql & ".txt"
            End If
            If File.Exists(filename) = False Then
                DevExpress.XtraEditors.XtraMessageBox.Show("The File " & filename & " does not exist.", "ZENSATRO - " & Me.Text)
                Exit Sub
            End If

            objreader = New StreamReader(filename, Encoding.GetEncoding(1252))
            Do
                filecontent = objreader.ReadLine
                If filecontent Is Nothing Then Exit Do 'endof reading
                ' As in the links file, a line starting with a comma ends reading.
                If filecontent.Substring(0, 1) = "," Then Exit Do
                If filecontent Is Nothing = False Then
                    Dim temp() As String
                    temp = filecontent.Split(",")
                    With grvwCompliance
                        ' Two line layouts are accepted. With a leading serial 1 to 3, the fields
                        ' shift right by one and Segments is set only when there are five fields.
                        ' Otherwise four fields are read as Name, EmailID, ContactNo. and
                        ' Segments. For example, "2,A,B,C" fills Name, EmailID and ContactNo. of
                        ' the current row and leaves Segments as it was.
                        If temp(0) = "1" Or temp(0) = "2" Or temp(0) = "3" Then
                            .SetRowCellValue(rowindex, "Name", temp(1))
                            .SetRowCellValue(rowindex, "EmailID", temp(2))
                            .SetRowCellValue(rowindex, "ContactNo.", temp(3))
                            If temp.Length = 5 Then
                                .SetRowCellValue(rowindex, "Segments", temp(4))
                            End If
                        Else
                            .SetRowCellValue(rowindex, "Name", temp(0))
                            .SetRowCellValue(rowindex, "EmailID", temp(1))
                            .SetRowCellValue(rowindex, "ContactNo.", temp(2))
                            .SetRowCellValue(rowindex, "Segments", temp(3))
                        End If
                    End With
                    ' The row written is set by line order, not by the serial in the first field,
                    ' so a first line of "3,..." still fills row 0.
                    rowindex = rowindex + 1
                End If
            Loop While filecontent Is Nothing = False
            objreader.Close()

        Catch ex As Exception
            CatchOperations(ex, Me)
        Finally
            If objreader IsNot Nothing Then objreader.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Reads DPDetails&lt;firm&gt;.txt into the DP rows in the order of the lines in the file.
    ''' </summary>
    Private Sub loaddpSetting()
        Dim filecontent As String
        Dim objreader As StreamReader
        Dim rowindex As Integer
        Dim Strsql As String = ""
        Dim filename As String = String.Empty
        Try
            rowindex = 0
            Strsql = ""
            filename = String.Empty
            If leFirmName.EditValue.ToString.Trim <> "" Then
                Strsql = leFirmName.EditValue.ToString.Trim
                filename = gcApplPath & "\lettersetting\DPDetails" & Strsql & ".txt"
            End If
            If File.Exists(filename) = False Then
                DevExpress.XtraEditors.XtraMessageBox.Show("The File " & filename & " does not exist.", "ZENSATRO - " & Me.Text)
                Exit Sub
            End If
            objreader = New StreamReader(filename, Encoding.GetEncoding(1252))
            Do
                filecontent = objreader.ReadLine
                If filecontent Is Nothing Then Exit Do 'endof reading
                If filecontent.Substring(0, 1) = "," Then Exit Do
                If filecontent Is Nothing = False Then
                    Dim temp() As String
                    temp = filecontent.Split(",")
                    With grvwDP
                        ' With a serial 1 to 4 in front, EXCHANGE and CMBPID come from fields 1
                        ' and 2, and CMNAME is set only when there are four fields. Without a
                        ' serial, fields 0 to 2 are read directly. For example, "1,X,Y" sets
                        ' EXCHANGE to X and CMBPID to Y and leaves CMNAME unchanged.
                        If temp(0) = "1" Or temp(0) = "2" Or temp(0) = "3" Or temp(0) = "4" Then
                            .SetRowCellValue(rowindex, "EXCHANGE", temp(1))
                            .SetRowCellValue(rowindex, "CMBPID", temp(2))
                            If temp.Length = 4 Then
                                .SetRowCellValue(rowindex, "CMNAME", temp(3))
                            End If
                        Else
                            .SetRowCellValue(rowindex, "EXCHANGE", temp(0))
                            .SetRowCellValue(rowindex, "CMBPID", temp(1))
                            .SetRowCellValue(rowindex, "CMNAME", temp(2))
                        End If
                    End With
                    rowindex = rowindex + 1
                End If
            Loop While filecontent Is Nothing = False
            objreader.Close()
        Catch ex As Exception
            CatchOperations(ex, Me)
        Finally
            If objreader IsNot Nothing Then objreader.Close()
        End Try
    End Sub

    ''' <summary>
    ''' When mnMenuIndex is 16, only rows 0 to 5 of the field grid (STD ISD Code through DOB, in
    ''' gridsetting's order) can be edited. Cancelling the editor on rows 6 to 19 (Country through
    ''' A/c Opening Date) keeps their checkboxes from being changed.
    ''' </summary>
    Private Sub grvwSetting_ShowingEditor(sender As Object, e As CancelEventArgs) Handles grvwSetting.ShowingEditor
        Try
            If mnMenuIndex = 16 Then
                Dim index As Integer = grvwSetting.FocusedRowHandle
                If index >= 6 AndAlso index <= 19 Then e.Cancel = True
            End If

        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' Each click on the firm lookup calls saveFirmwisesetting. Loading for the chosen firm is done
    ''' separately, in the Closed handler.
    ''' </summary>
    Private Sub leFirmName_Click(sender As Object, e As EventArgs) Handles leFirmName.Click
        saveFirmwisesetting()
    End Sub
    ''' <summary>
    ''' After the popup closes, loads the RTF body and footer for the selected firm and the current
    ''' mnMenuIndex, then reloads the compliance, DP, link and header settings.
    ''' </summary>
    Private Sub leFirmName_Closed(sender As Object, e As ClosedEventArgs) Handles leFirmName.Closed

        Dim strpath As String = ""
        Dim filename As String = ""
        Dim strfilename As String = ""
        Try
            If leFirmName.EditValue.ToString.Trim <> "" Then
                ' mnMenuIndex picks the file prefix pair: 14 uses Matter and Footer; 15, 16, 22
                ' and 24 share ModifyMatter and ModifyFooter; 23 uses Reject, 17 RENRIZA, 18
                ' Closure and 20 Segment. For example, menu 23 with firm 5 needs RejectMatter5.rtf
                ' and RejectFooter5.rtf.
                Select Case mnMenuIndex
                    Case 14
                        strpath = gcApplPath & "\lettersetting\Matter" & leFirmName.EditValue.ToString.Trim & ".rtf"
                        If File.Exists(strpath) = False Then
                            ' A missing file shows its path and leaves the handler. Neither editor
                            ' is loaded, and the four settings loads below are skipped as well.
                            DevExpress.XtraEditors.XtraMessageBox.Show("The File " & strpath & " does not exist.", "ZENSATRO - " & Me.Text)
                            Exit Sub
                        End If
                        strfilename = gcApplPath & "\lettersetting\Footer" & leFirmName.EditValue.ToString.Trim & ".rtf"
                        If File.Exists(strfilename) = False Then
                            DevExpress.XtraEditors.XtraMessageBox.Show("The File " & strfilename & " does not exist.", "ZENSATRO - " & Me.Text)
                            Exit Sub
                        End If
                    Case 15, 16, 22, 24
                        strpath = gcApplPath & "\lettersetting\ModifyMatter" & leFirmName.EditValue.ToString.Trim & ".rtf"
                        If File.Exists(strpath) = False Then
                            DevExpress.XtraEditors.XtraMessageBox.Show("The File " & strpath & " does not exist.", "ZENSATRO - " & Me.Text)
                            Exit Sub
                        End If
                        strfilename = gcApplPath & "\lettersetting\ModifyFooter" & leFirmName.EditValue.ToString.Trim & ".rtf"
                        If File.Exists(strfilename) = False Then
                            DevExpress.XtraEditors.XtraMessageBox.Show("The File " & strfilename & " does not exist.", "ZENSATRO - " & Me.Text)
                            Exit Sub
                        End If
                    Case 23
                        strpath = gcApplPath & "\lettersetting\RejectMatter" & leFirmName.EditValue.ToString.Trim & ".rtf"
                        If File.Exists(strpath) = False Then
                            DevExpress.XtraEditors.XtraMessageBox.Show("The File " & strpath & " does not exist.", "ZENSATRO - " & Me.Text)
                            Exit Sub
                        End If
                        strfilename = gcApplPath & "\lettersetting\RejectFooter" & leFirmName.EditValue.ToString.Trim & ".rtf"
                        If File.Exists(strfilename) = False Then
                            DevExpress.XtraEditors.XtraMessageBox.Show("The File " & strfilename & " does not exist.", "ZENSATRO - " & Me.Text)
                            Exit Sub
                        End If
                    Case 17
                        strpath = gcApplPath & "\lettersetting\RENRIZAMatter" & leFirmName.EditValue.ToString.Trim & ".rtf"
                        If File.Exists(strpath) = False Then
                            DevExpress.XtraEditors.XtraMessageBox.Show("The File " & strpath & " does not exist.", "ZENSATRO - " & Me.Text)
                            Exit Sub
                        End If
                        strfilename = gcApplPath & "\lettersetting\RENRIZAFooter" & leFirmName.EditValue.ToString.Trim & ".rtf"
                        If File.Exists(strfilename) = False Then
                            DevExpress.XtraEditors.XtraMessageBox.Show("The File " & strfilename & " does not exist.", "ZENSATRO - " & Me.Text)
                            Exit Sub
                        End If

                    Case 18
                        strpath = gcApplPath & "\lettersetting\ClosureMatter" & leFirmName.EditValue.ToString.Trim & ".rtf"
                        If File.Exists(strpath) = False Then
                            DevExpress.XtraEditors.XtraMessageBox.Show("The File " & strpath & " does not exist.", "ZENSATRO - " & Me.Text)
                            Exit Sub
                        End If
                        strfilename = gcApplPath & "\lettersetting\ClosureFooter" & leFirmName.EditValue.ToString.Trim & ".rtf"
                        If File.Exists(strfilename) = False Then
                            DevExpress.XtraEditors.XtraMessageBox.Show("The File " & strfilename & " does not exist.", "ZENSATRO - " & Me.Text)
                            Exit Sub
                        End If
                    Case 20
                        strpath = gcApplPath & "\lettersetting\SegmentMatter" & leFirmName.EditValue.ToString.Trim & ".rtf"
                        If File.Exists(strpath) = False Then
                            DevExpress.XtraEditors.XtraMessageBox.Show("The File " & strpath & " does not exist.", "ZENSATRO - " & Me.Text)
                            Exit Sub
                        End If
                        strfilename = gcApplPath & "\lettersetting\SegmentFooter" & leFirmName.EditValue.ToString.Trim & ".rtf"
                        If File.Exists(strfilename) = False Then
                            DevExpress.XtraEditors.XtraMessageBox.Show("The File " & strfilename & " does not exist.", "ZENSATRO - " & Me.Text)
                            Exit Sub
                        End If
                End Select
                ' Both editors are loaded only after both files were found, so the body and footer
                ' come from the same prefix.
                rchtxtpara.LoadDocument(strpath, DevExpress.XtraRichEdit.DocumentFormat.Rtf)
                rchtxtFooter.LoadDocument(strfilename, DevExpress.XtraRichEdit.DocumentFormat.Rtf)
            End If
            ' These loads run even when the firm is blank. In that case loadComplianceSetting,
            ' loaddpSetting and loadLinkSetting each report a missing file, because their path
            ' stays empty.
            loadComplianceSetting()
            loaddpSetting()
            loadLinkSetting()
            loadHeaderSetting()
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' Fills the firm lookup once, when its handle is created. The DataSource check stops a
    ''' repeated handle creation from adding the columns a second time.
    ''' </summary>
    Private Sub leFirmName_HandleCreated(sender As Object, e As EventArgs) Handles leFirmName.HandleCreated
        Dim Strsql = ""
        Dim strErrMsg = ""
        Try
            If leFirmName.Properties.DataSource Is Nothing = True Then
                Strsql = ""
                ' Lists each firm number found in tblldcldetails with its trimmed name from
                ' tblfirmcreation, read over the cmldlink database link and ordered by firm
                ' number. DISTINCT drops repeated number-and-name pairs.
                Strsql = Strsql & "SELECT distinct tblldcldetails.cfirmnumber ""CFIRMNUMBER"",trim(ldbo.tblfirmcreation.cfirmname) as ""CFIRMNAME"" "
                Strsql = Strsql & " from tblldcldetails,ldbo.tblfirmcreation@cmldlink "
                Strsql = Strsql & " where tblldcldetails.cfirmnumber=tblfirmcreation.cuserfirmcode"
                Strsql = Strsql & " order by tblldcldetails.cfirmnumber"
                ' The number column is hidden but is the ValueMember, so EditValue holds the firm
                ' number that the file names use. The user sees the names and auto-completes on
                ' them.
                With leFirmName.Properties
                    .Columns.Add(New LookUpColumnInfo("CFIRMNUMBER", 40, "FirmNo"))
                    .Columns.Add(New LookUpColumnInfo("CFIRMNAME", 40, "FirmName"))
                    .DataSource = ModDataCall.LD_DataTable(Strsql, gcUserId, gcUserPass, gcDataString(0), strErrMsg).DefaultView
                    .DisplayMember = "CFIRMNAME"
                    .ValueMember = "CFIRMNUMBER"
                    .Columns(0).Visible = False
                    .ShowPopupShadow = False
                    .BestFit()
                    .SearchMode = SearchMode.AutoComplete
                End With
            End If
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub
End Class
