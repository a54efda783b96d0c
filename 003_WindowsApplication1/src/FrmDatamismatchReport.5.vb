' Drives a data-mismatch screen: the load step checks that at least one DPID is picked, the show
' step runs one comparison query per checked DPID and loads each result table onto the form, and
' the export step writes the checked rows of Grdmismatchdata to a caret-delimited text file,
' encrypts it and hands an upload script to Common.ArrIo. All three steps read the same checked
' list chkcmbLDsubtype and the option combo cmbOption. Option Compare Text makes the string
' comparisons here ignore case, so "nsdl" in cmbOption still selects the NSDL branch.
Option Compare Text
Imports System.IO
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid.Views.Grid

Partial Public Class FrmDatamismatchReport
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' The load step resets this to 0 before ChkAllLDtpype runs.
    ''' </summary>
    Private CheckAll As Integer
    ''' <summary>
    ''' Export stops with a message unless this is True.
    ''' </summary>
    Private CheckModiflag As Boolean
    ''' <summary>
    ''' The grid view the export reads; a CHECKID value of 1 marks a row that goes into the file.
    ''' </summary>
    Private Grdmismatchdata As GridView

    ''' <summary>
    ''' An empty selection text stops early with a message; otherwise CheckAll is reset and
    ''' ChkAllLDtpype is called. The wait form is hidden on both the early exit and the normal path.
    ''' </summary>
    Private Sub btnLoad_Click()
        Try
            WaitForm.Instance.Visible = True
            If chkcmbLDsubtype.Text = "" Then
                XtraMessageBox.Show("Please select at lease one DPID..", "BRIREREX " & Me.Text, MessageBoxButtons.OK)
                chkcmbLDsubtype.Focus()
                WaitForm.Instance.Visible = False
                Exit Sub
            End If
            CheckAll = 0
            Call ChkAllLDtpype()
            chkcmbLDsubtype.Focus()
            WaitForm.Instance.Visible = False
        Catch ex As Exception
            GEXP(ex, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' After confirmation, CDSL hands off to btnCDSL_CheckData. NSDL and ALL clear the tab pages,
    ''' build one DataTable per checked DPID in list order, and then load each table onto the form.
    ''' </summary>
    Private Sub btnShow_Click()
        Try
            Dim objcdsl As New clsCDSLcomparequery
            Dim objnsdl As New clsNSDLcomparequery
            Dim ds As New DataSet
            Dim dt As New DataTable
            Dim Qrycdsl As String = ""
            If XtraMessageBox.Show("Are you sure want to do Check Mismatch data ", "BRIREREX" & Me.Text, MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                If cmbOption.Text = "CDSL" Then
                    Call btnCDSL_CheckData()
                ElseIf cmbOption.Text = "NSDL" Then
                    tabMismatchdata.TabPages.Clear()
                    For Each chklist As DevExpress.XtraEditors.Controls.CheckedListBoxItem In chkcmbLDsubtype.Properties.Items
                        If chklist.CheckState = CheckState.Checked Then
                            ' The entire-date flag is passed as 1 or 0. CInt of the modified box's
                            ' CheckState gives 0 for unchecked, 1 for checked and 2 for
                            ' indeterminate.
                            Qrycdsl = objnsdl.getNSDLquery(CInt(chklist.Value), IIf(chkEEntireDate.Checked = True, 1, 0), ddpFromdate.Text, ddpTodate.Text, CInt(chkmodified.CheckState), Nothing)
                            dt = clsgetdata(Qrycdsl, Nothing)
                            ' Tables are named by item description. A DataSet rejects a second
                            ' table with the same name, so two checked items that share a
                            ' description raise an exception, which GEXP handles.
                            dt.TableName = chklist.Description
                            ds.Tables.Add(dt)
                        End If
                    Next
                    Dim cnt As Integer = ds.Tables.Count - 1
                    For i As Integer = 0 To cnt
                        Dim IdxcntNsdl As String = (i + 1).ToString
                        DirectCast(ds.Tables(i), DataTable).LoadDataTable(Me, True, Nothing, Nothing, False, True, False)
                    Next
                ElseIf cmbOption.Text = "ALL" Then
                    ' Runs the same NSDL query steps as the branch above.
                    tabMismatchdata.TabPages.Clear()
                    For Each chklist As DevExpress.XtraEditors.Controls.CheckedListBoxItem In chkcmbLDsubtype.Properties.Items
                        If chklist.CheckState = CheckState.Checked Then
                            Qrycdsl = objnsdl.getNSDLquery(CInt(chklist.Value), IIf(chkEEntireDate.Checked = True, 1, 0), ddpFromdate.Text, ddpTodate.Text, CInt(chkmodified.CheckState), Nothing)
                            dt = clsgetdata(Qrycdsl, Nothing)
                            dt.TableName = chklist.Description
                            ds.Tables.Add(dt)
                        End If
                    Next
                    Dim cnt As Integer = ds.Tables.Count - 1
                    For i As Integer = 0 To cnt
                        Dim IdxcntNsdl As String = (i + 1).ToString
                        DirectCast(ds.Tables(i), DataTable).LoadDataTable(Me, True, Nothing, Nothing, False, True, False)
                    Next
                End If
            End If
        Catch ex As Exception
            GEXP(ex, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' Export only acts when the option is not CDSL.
    ''' </summary>
    Private Sub btnExporttoOffline_Click()
        Dim sw As StreamWriter = Nothing
        Try
            If cmbOption.Text = "CDSL" Then
            Else
                Dim strfilename As String
                ' The stamp gives 14 digits, so the name is BRIREREX_ plus those digits plus .txt.
                ' Two exports in the same second get the same name, and the second one overwrites
                ' the first.
                strfilename = "BRIREREX_" & Now.ToString("yyyyMMddHHmmss") & ".txt"
                ' False means an existing file with the same name is replaced, not appended to.
                sw = New StreamWriter(PubDocumentPath & "DataMismatchReport\" & strfilename, False, System.Text.Encoding.Default)
                Dim separator As String = ""
                Dim delimiter As String = "^"

                Dim MyStringBuilder As System.Text.StringBuilder = New System.Text.StringBuilder()
                Dim viewname As String = Grdmismatchdata.Name
                Grdmismatchdata.FocusedColumn = Grdmismatchdata.Columns(1)
                Dim chkcount As Integer
                ' This first pass only counts rows whose CHECKID is 1, so an empty selection exits
                ' before anything is written.
                For rowcnt As Integer = 0 To Grdmismatchdata.RowCount - 1
                    If Grdmismatchdata.GetRowCellValue(rowcnt, "CHECKID").ToString = 1 Then
                        chkcount += 1
                    Else
                    End If
                Next
                If chkcount = 0 Then
                    XtraMessageBox.Show("Please select at least one record for export to data as per DPID..", "BRIREREX " & Me.Text, MessageBoxButtons.OK)
                    sw.Close()
                    Exit Sub
                End If
                Dim chkcntItem As Integer

                For Each chklist As DevExpress.XtraEditors.Controls.CheckedListBoxItem In chkcmbLDsubtype.Properties.Items
                    If chklist.CheckState = CheckState.Checked Then
                        chkcntItem += 1
                    Else

                    End If
                Next
                ' Export needs exactly one checked DPID and CheckModiflag set to True. With none,
                ' or with two or more, it closes the still-empty writer and stops.
                If chkcntItem <> 1 Or CheckModiflag = False Then
                    Dim BtnSel As Windows.Forms.DialogResult = XtraMessageBox.Show("Please select one data of particular DPID,And Selection should be in Modified Data ... ", "BRIREREX " & Me.Text, MessageBoxButtons.OK)
                    Dim SetFocus As Boolean = chkcmbLDsubtype.Focus
                    sw.Close()
                    Exit Sub
                Else
                    For Each chklist As DevExpress.XtraEditors.Controls.CheckedListBoxItem In chkcmbLDsubtype.Properties.Items
                        If chklist.CheckState = CheckState.Checked Then
                            For rowcnt As Integer = 0 To Grdmismatchdata.RowCount - 1
                                If Grdmismatchdata.GetRowCellValue(rowcnt, "CHECKID") = 1 Then
                                    ' Each checked row becomes one line: the DPID value, a caret,
                                    ' DMS_SERIAL_NO, then a caret. For example, DPID 12 with
                                    ' serial 345 gives 12^345^.
                                    MyStringBuilder.Append(chklist.Value & delimiter)
                                    'Get value From DMS_SERIAL_NO column 
                                    MyStringBuilder.Append(Grdmismatchdata.GetRowCellValue(rowcnt, "DMS_SERIAL_NO") & delimiter)
                                    MyStringBuilder.Append(CStr(vbCrLf))
                                End If
                            Next
                        End If
                    Next
                    ' WriteLine adds one more line break after the builder's last CRLF.
                    sw.WriteLine(MyStringBuilder)
                    sw.Close()

                    ' Upload starts only after encryption returns True. On False the method
                    ' returns without showing a message of its own.
                    If Not Encrptfile(PubDocumentPath, strfilename) Then
                        Exit Sub
                    End If

                    ' The script lines passed to ArrIo are three leading entries (empty, 0,
                    ' empty), then a put of the file name, then a cd to PubRcvSftpCPK_CDSL_cms, in
                    ' that order.
                    Dim sw1 As ArrayList = New ArrayList
                    With sw1
                        .Add("")
                        .Add("" & 0)
                        .Add("")
                        .Add("put " & strfilename)
                        .Add("cd " & PubRcvSftpCPK_CDSL_cms)
                    End With
                    Dim rtnval As String
                    ' NSDL uses job CMS_CDSL_Comparison1, and ALL uses CMS_NSDL_Comparison.
                    If cmbOption.Text = "NSDL" Then
                        rtnval = Common.ArrIo("CMS_CDSL_Comparison1", sw1, PubDeciphIP, ftpcms, PubDciphUserName(0), 1L)
                    ElseIf cmbOption.Text = "ALL" Then
                        rtnval = Common.ArrIo("CMS_NSDL_Comparison", sw1, PubDeciphIP, ftpcms, PubDciphUserName(0), 1L)
                    End If
                    ' The first two characters are a status and the rest is a message, which is
                    ' shown either way. Under Option Compare Text, a status of "ok" also counts as
                    ' success.
                    If rtnval.Substring(0, 2) <> "OK" Then
                        XtraMessageBox.Show(rtnval.Substring(2), "BRIREREX " & Text, MessageBoxButtons.OK)
                        Exit Sub
                    Else
                        XtraMessageBox.Show(rtnval.Substring(2), "BRIREREX " & Me.Text, MessageBoxButtons.OK)
                    End If

                End If
            End If
        Catch ex As Exception
            ' The writer may already be closed at this point; closing it again has no effect.
            If sw IsNot Nothing Then sw.Close()
            GEXP(ex, Nothing)
        End Try
    End Sub

End Class
