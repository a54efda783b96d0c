' Form for loading client records into a grid, bulk-setting their verify or transmit flags, and
' clearing the loaded data. The Load handler sets up the checkbox mappings, buttons, date range
' and title. Refresh picks a loader from the option text in leOption. The Verify All click then
' writes flag columns into every loaded row, and mncount and the labels report how many rows were
' marked. Because of Option Compare Text, all option and code comparisons below ignore case. The
' form cannot be closed by the user unless blForceClose is True.
Option Compare Text
Imports DevExpress.XtraEditors, DevExpress.Utils
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraPrinting
Imports DevExpress.XtraGrid.Views.Grid
Imports OraSql = Oracle.ManagedDataAccess.Client
Imports TORVEDOR.ClsDBOperations

Partial Public Class frmBoHolderVerifyTransmit
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' While False, FormClosing cancels every close request, including the window's close button.
    ''' </summary>
    Dim blForceClose As Boolean
    Dim gcclientcode As String
    ''' <summary>
    ''' Read once in Load to pick the title; "P" and any value other than "I" give the same title.
    ''' </summary>
    Public Property pcImpexpOption As String  ''POS TRANSIMISSION
    Private Sub frmBoHolderVerifyTransmit_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        If Not blForceClose Then
            e.Cancel = True
        End If
    End Sub
    ''' <summary>
    ''' After a Yes answer, this returns the form to an empty state without closing it: grids are
    ''' unbound, the Verify All box is re-enabled, and the Refresh, Save and Excel buttons are
    ''' disabled.
    ''' </summary>
    Private Sub cmdExit_Click()
        If XtraMessageBox.Show("Do you wish to Exit?", "" & Me.Text, MessageBoxButtons.YesNo) = System.Windows.Forms.DialogResult.Yes Then
            Me.nchkVerifyAllRecords.Enabled = True
            Me.grConVerifyClient.DataSource = Nothing
            gcclientcode = ""
            Me.GrConLDBackOffice.DataSource = Nothing
            Me.GrConLDCDSL.DataSource = Nothing
            Me.GrConLDNSDL.DataSource = Nothing
            Me.cmdRefresh.Enabled = False
            Me.cmdSave.Enabled = False
            Me.cmdExcel.Enabled = False
            Me.cmdExit.Enabled = True
            ' The integer 0 is converted to the text "0" for the label.
            lblRecordsVerified.Text = 0
            lblTotalRecordstoVerify.Text = 0
        End If

    End Sub
    Private Sub frmBoHolderVerifyTransmit_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Top = 0
        Me.Left = 0
        ' Pushes the menu form's logo and motto controls behind the others, so this form, brought
        ' to front next, is not covered by them.
        With frmMenu
            .PicApexLogo.SendToBack()
            .PnlCntrApexlogo.SendToBack()
            .PnlApexMoto.SendToBack()
            .lblapexMoto.SendToBack()
        End With
        Me.BringToFront()
        ' Maps grid checkbox cells to decimal values: 1 shows checked, 0 shows unchecked, and a
        ' null cell shows unchecked.
        With RepVerify '' ckeck box 1
            .ValueChecked = 1D
            .ValueUnchecked = 0D
            .ValueGrayed = 0D
            .NullStyle = StyleIndeterminate.Unchecked
            .NullText = 0D
        End With
        With RepTransmitUnverify '' ckeck box 1
            .ValueChecked = 1D
            .ValueUnchecked = 0D
            .ValueGrayed = 0D
            .NullStyle = StyleIndeterminate.Unchecked
            .NullText = 0D
        End With
        cmdRefresh.Enabled = True
        cmdSave.Enabled = False
        cmdExcel.Enabled = False

        '' POS Transmission
        Pnldate.Enabled = True
        ddpfromdt.Enabled = True
        ddptodt.Enabled = True

        ' Both ends default to pdtOpenDate, so the initial range covers a single day.
        ddpfromdt.DateTime = pdtOpenDate
        ddptodt.DateTime = pdtOpenDate

        If Me.pcImpexpOption = "P" Then
            Me.Text = "Verify Verify and Transmit"
        ElseIf Me.pcImpexpOption = "I" Then
            Me.Text = "Verify Report for BO Transmit"
        Else
            Me.Text = "Verify Verify and Transmit"
        End If
        ' The merge-client column is shown only when this institution code matches; otherwise it
        ' stays hidden.
        If GINSTITUTIONCODE(16) = "RMGKXXX" Then
            CMERGECLIENTCODE.Visible = True
        Else
            CMERGECLIENTCODE.Visible = False
        End If
        btnsendemail.Visible = False  ''16/01/2024
    End Sub
    ''' <summary>
    ''' Bulk-writes flag columns into every grid row. Which columns are written depends on the
    ''' leOption text, and the current state of the Verify All box decides whether rows are cleared
    ''' to 0 or set to 1.
    ''' </summary>
    Private Sub nchkVerifyAllRecords_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nchkVerifyAllRecords.Click ''Verify All option


        ' With no rows there is nothing to mark, so the box is unchecked again and the handler
        ' returns before any loop runs.
        If grVwVerifyClient.RowCount = 0 Then
            Dim mnresult As System.Windows.Forms.DialogResult = XtraMessageBox.Show("Data not verified where zero records avilable", "" & Me.Text, MessageBoxButtons.OK)
            nchkVerifyAllRecords.Checked = False
            Exit Sub
        End If

        ' In the checked state, every row gets CVERIFY 0 and a blank remark. Otherwise every row
        ' gets CVERIFY 1 and profilename as its remark, and is counted. For example, 5 rows leave
        ' mncount at 5, and the label ends with "5".
        If leOption.Text = "CLIENT & ISIN" Then
            mncount = 0
            With grVwVerifyClient
                If nchkVerifyAllRecords.Checked = True Then
                    For i As Long = 0 To grVwVerifyClient.RowCount - 1
                        .SetRowCellValue(i, "CVERIFY", 0)
                        .SetRowCellValue(i, "CREMARK", "")
                        .SetRowCellValue(i, "NMODVRNUMBER", 0)
                    Next
                    lblText2.Text = "NO of Records Verified"
                Else
                    For i As Long = 0 To grVwVerifyClient.RowCount - 1
                        .SetRowCellValue(i, "CVERIFY", 1)
                        .SetRowCellValue(i, "CREMARK", profilename)
                        .SetRowCellValue(i, "NMODVRNUMBER", 0)
                        mncount += 1
                    Next
                    lblText2.Text = "Total Verified / Unverified Records " & mncount
                End If
            End With
        End If
        ' This If stands apart from the one above. The ElseIf below belongs to it, so it is only
        ' tested when the text is not "CLIENT & TRANSACTION VERIFY".
        If leOption.Text = "CLIENT & TRANSACTION VERIFY" Then
            mncount = 0
            With grVwVerifyClient
                If nchkVerifyAllRecords.Checked = True Then
                    For i As Long = 0 To grVwVerifyClient.RowCount - 1
                        .SetRowCellValue(i, "CTRANSVR", 0)
                        ' In this option, CREMARK receives the numbers 0 or 1 rather than text.
                        .SetRowCellValue(i, "CREMARK", 0)
                    Next
                    lblText2.Text = "NO of Records Verified"
                Else
                    For i As Long = 0 To grVwVerifyClient.RowCount - 1
                        .SetRowCellValue(i, "CTRANSVR", 1)
                        .SetRowCellValue(i, "CREMARK", 1)
                        mncount += 1
                    Next
                    lblText2.Text = "Total Transaction Verified / Unverified Records " & mncount
                End If
            End With
        ElseIf leOption.Text = "CLIENT TRANSMIT UNVERIFY" Then
            mncount = 0
            With grVwVerifyClient
                ' Besides the flag and remark, each row's dTransmitted is blanked or stamped with
                ' the current time in "dd MMM yyyy HH:mm:ss" form.
                If nchkVerifyAllRecords.CheckState = CheckState.Checked Then

                    For i As Long = 0 To grVwVerifyClient.RowCount - 1
                        .SetRowCellValue(i, "CTRANSVR", 0)
                        .SetRowCellValue(i, "CREMARK", "")
                        .SetRowCellValue(i, "dTransmitted", "")
                    Next
                    lblText2.Text = "NO of Records Verified"
                Else
                    For i As Long = 0 To grVwVerifyClient.RowCount - 1
                        .SetRowCellValue(i, "CTRANSVR", 1)
                        .SetRowCellValue(i, "CREMARK", "Verified unTransmitted")
                        .SetRowCellValue(i, "dTransmitted", Format(Now, "dd MMM yyyy HH:mm:ss"))
                        mncount += 1
                    Next
                    lblText2.Text = "Total Transmit Unverified / Unverified Records " & mncount
                End If
            End With
        End If
    End Sub
    ''' <summary>
    ''' Every branch clears gcVerifyoption except PAN VERIFY, which sets it. Each branch also clears
    ''' both labels, sets the title and unbinds all four grids before any reload, so stale rows
    ''' never mix with new ones.
    ''' </summary>
    Private Sub cmdRefresh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdRefresh.Click
        If leOption.Text = "CLIENT & ISIN" Then
            gcVerifyoption = ""
            lblText1.Text = ""
            lblText2.Text = ""
            Me.Text = "Client and Isin Verify"
            Me.grConVerifyClient.DataSource = Nothing
            Me.GrConLDBackOffice.DataSource = Nothing
            Me.GrConLDCDSL.DataSource = Nothing
            Me.GrConLDNSDL.DataSource = Nothing
            DISPLAYCLIENT_ISIN_INFO()
        ElseIf leOption.Text = "CLIENT & TRANSACTION VERIFY" Then
            gcVerifyoption = ""
            lblText1.Text = ""
            lblText2.Text = ""
            Me.Text = "Client and Transaction Verify"
            ' The date panel is shown for transaction verify and hidden for transmit unverify,
            ' although both call the same loader.
            Pnldate.Visible = True
            Me.grConVerifyClient.DataSource = Nothing
            Me.GrConLDBackOffice.DataSource = Nothing
            Me.GrConLDCDSL.DataSource = Nothing
            Me.GrConLDNSDL.DataSource = Nothing
            CLIENT_TRANSACTION_VERIFY_POS()
        ElseIf leOption.Text = "CLIENT TRANSMIT UNVERIFY" Then
            gcVerifyoption = ""
            lblText1.Text = ""
            lblText2.Text = ""
            Me.Text = "Client Transmit Unvrify"
            Me.grConVerifyClient.DataSource = Nothing
            Me.GrConLDBackOffice.DataSource = Nothing
            Me.GrConLDCDSL.DataSource = Nothing
            Me.GrConLDNSDL.DataSource = Nothing
            Pnldate.Visible = False
            CLIENT_TRANSACTION_VERIFY_POS()
        ElseIf leOption.Text = "PAN VERIFY" And gbioption = "3" Then
            gcVerifyoption = "PAN VERIFY"
            lblText1.Text = ""
            lblText2.Text = ""
            Me.Text = "PAN Verify"
            Me.grConVerifyClient.DataSource = Nothing
            Me.GrConLDBackOffice.DataSource = Nothing
            Me.GrConLDCDSL.DataSource = Nothing
            Me.GrConLDNSDL.DataSource = Nothing

        End If
    End Sub
End Class
