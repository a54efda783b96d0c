' Backs an ECS mandate form. Each lookup and record query is built by
' objclsMasterother.getECSMandate from a numeric selector (6 for frequency, 7 for debit type, 3 or
' 4 for the client record depending on the DP type, 5 for bank details), then run through
' DAO.getDatatable. The first returned row is copied into the form, and the filled controls are
' disabled. objclsMasterother must hold an instance before any fill or set method runs, otherwise
' the call throws and goes to handleException. Option Compare Text makes the string comparisons
' here, such as the DP type test, ignore case.
Option Compare Text

Partial Public Class frmECSMandateMaster
    Inherits DevExpress.XtraEditors.XtraForm
    Implements IMenuDetails

#Region "Variable Section"
    ''' <summary>
    ''' Account holder name taken from the bank query, kept alongside the visible holder name box.
    ''' </summary>
    Dim mstrbankacchfield As String
    Dim mintaccountholdercombo As Integer
    Dim mintfeecode As Integer
    ''' <summary>
    ''' Builds every query string used by this form, so the methods below depend on it being set
    ''' first.
    ''' </summary>
    Dim objclsMasterother As TORVEDOR.clsMasterother
    Private mblnallowedit As Boolean
#End Region

#Region "Controls"
#End Region

#Region "Control Setup"
    ''' <summary>
    ''' Locks every mandate entry control, including the BO id and DP type selectors, so the shown
    ''' record cannot be edited. clear_bank and clear_new re-enable only the bank fields.
    ''' </summary>
    Private Sub setControlnormal()
        Try
            ctxtbankholdername.Enabled = False
            Decsmandatetodate.Enabled = False
            Decsmandatefromdate.Enabled = False
            Ctxtbankaccnumber.Enabled = False
            Ctxtbankmicr.Enabled = False
            Ctxtbankname.Enabled = False
            Ntxtdebitupperlimit.Enabled = False
            Ctxtbankbranchname.Enabled = False
            Lefrequency.Enabled = False
            Lebankacctype.Enabled = False
            Ledebittype.Enabled = False
            Ctxtremark.Enabled = False
            Leboid.Enabled = False
            Chkcopydivbankdetails.Enabled = False
            Chkuntilcancel.Enabled = False
            Cmbdptype.Enabled = False
        Catch ex As Exception
            handleException(ex, Me)
        End Try
    End Sub

    Private Sub fillDpType()

        Try

            ' Clearing first lets this run more than once without the combo holding duplicate DP
            ' types.
            Cmbdptype.Properties.Items.Clear()

            If Cmbdptype.Properties.Items.Count = 0 Then

                With Cmbdptype.Properties

                    .Items.Add(csUlip)

                    .Items.Add(csClsp)

                End With

            End If

            ' Index 0 is csUlip, the first item added, so a fresh list always starts on that type.
            Cmbdptype.SelectedIndex = 0
        Catch ex As Exception
            handleException(ex, Me)
        End Try

    End Sub

    Private Sub fillStatus()

        Try

            With Cmbstatus.Properties

                .Items.Add(CType("Block", String))

                .Items.Add(CType("Revoke", String))

            End With

            ' Defaults the status combo to its first entry, Block.
            Cmbstatus.SelectedIndex = 0

        Catch ex As Exception
            handleException(ex, Me)
        End Try

    End Sub

    Private Sub filleblfrequecny()
        Dim strqry As String = ""
        Dim errmsg As String = ""

        Try

            ' Selector 6 asks for the frequency list; the two empty strings mean no DP type or BO
            ' id filter is passed.
            strqry = objclsMasterother.getECSMandate(msubcompcode, 6, "", "", mstrcommcode)

            With Lefrequency

                ' Never showing the drop-down automatically, with search only inside the popup,
                ' keeps typed text from jumping the selection.
                .Properties.ShowDropDown = DevExpress.XtraEditors.Controls.ShowDropDown.Never

                .Properties.SearchMode = DevExpress.XtraEditors.Controls.SearchMode.OnlyInPopup

                ' The view of the returned table must expose NAME and CODE columns, because the
                ' column and member settings below bind to those names.
                .Properties.DataSource = DAO.getDatatable(strqry, mconnstr, mdbprovider, mdbschema(0), errmsg, mstrcommcode).DefaultView

                .Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("NAME", 100, "NAME"))

                .Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("CODE", 100, "CODE"))

                ' Item(1) is the CODE column added just above; hiding it shows only names while
                ' EditValue still returns the code.
                .Properties.Columns.Item(1).Visible = False

                .Properties.DisplayMember = "NAME"

                .Properties.ValueMember = "CODE"

                .Properties.DropDownRows = 4

                ' Selects the first returned row, so the editor never starts empty when the query
                ' returns data.
                .ItemIndex = 0

                .Enabled = True
            End With
        Catch ex As Exception
            handleException(ex, Me)
        End Try
    End Sub

    Private Sub fillebldebittype()
        Dim strqry As String = ""
        Dim errmsg As String = ""

        Try

            ' Selector 7 returns the debit type list, bound the same way as the frequency list
            ' above.
            strqry = objclsMasterother.getECSMandate(msubcompcode, 7, "", "", mstrcommcode)

            With Ledebittype

                ' StartsWith filtering means typing "M" keeps only names beginning with M.
                .Properties.PopupFilterMode = DevExpress.XtraEditors.PopupFilterMode.StartsWith

                .Properties.ShowDropDown = DevExpress.XtraEditors.Controls.ShowDropDown.Never

                .Properties.SearchMode = DevExpress.XtraEditors.Controls.SearchMode.OnlyInPopup

                .Properties.DataSource = DAO.getDatatable(strqry, mconnstr, mdbprovider, mdbschema(0), errmsg, mstrcommcode).DefaultView

                .Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("NAME", 100, "NAME"))

                .Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("CODE", 100, "CODE"))

                .Properties.Columns.Item(1).Visible = False

                .Properties.DisplayMember = "NAME"

                .Properties.ValueMember = "CODE"

                .Properties.DropDownRows = 2

                .ItemIndex = 0

                .Enabled = True

            End With

        Catch ex As Exception
            handleException(ex, Me)
        End Try
    End Sub

    Private Sub setControls()

        Try
            Dim strQry As String = ""
            Dim errmsg As String = ""
            Dim strtemp As String = ""
            Dim rsTemp As DataTable

            ' Resets the edit flag each time a client is loaded.
            mblnallowedit = False

            ' A DP type matching neither constant leaves strQry empty, and that empty string is
            ' still passed to getDatatable.
            If Cmbdptype.EditValue = csUlip Then
                strQry = objclsMasterother.getECSMandate(msubcompcode, 3, "", Leboid.Text.Trim, mstrcommcode)
            ElseIf Cmbdptype.EditValue = csClsp Then
                strQry = objclsMasterother.getECSMandate(msubcompcode, 4, "", Leboid.Text.Trim, mstrcommcode)
            End If
            rsTemp = (DAO.getDatatable(strQry, mconnstr, mdbprovider, mdbschema(0), errmsg, mstrcommcode))

            If rsTemp IsNot Nothing Then
                ' Only the first row is used. With no rows, the client fields keep whatever they
                ' showed before.
                If rsTemp.Rows.Count > 0 Then

                    'PARA 1
                    Ctxtclientname.Text = rsTemp.Rows(0).Item("bankacchname").ToString.Trim
                    ctxtsecondholdername.Text = rsTemp.Rows(0).Item("bankacchname2").ToString.Trim
                    Ctxtthirdholdername.Text = rsTemp.Rows(0).Item("bankacchname3").ToString.Trim
                    Ctxtmobileno.Text = rsTemp.Rows(0).Item("mobileno").ToString.Trim
                    ctxtemailid.Text = rsTemp.Rows(0).Item("emailid").ToString.Trim
                    ' The trimmed text is converted implicitly to Integer, so "12" becomes 12.
                    ' Non-numeric text throws, the catch reports it, and the account holder combo
                    ' below is not assigned.
                    mintfeecode = rsTemp.Rows(0).Item("DIVFEECODE").ToString.Trim
                    mintaccountholdercombo = rsTemp.Rows(0).Item("bank_acchodl_combo").ToString.Trim

                    ' Values loaded from the client record are shown read-only.
                    Ctxtclientname.Enabled = False
                    ctxtsecondholdername.Enabled = False
                    Ctxtthirdholdername.Enabled = False
                    Ctxtmobileno.Enabled = False
                    ctxtemailid.Enabled = False
                End If
            End If

            rsTemp = Nothing

        Catch ex As Exception
            handleException(ex, Me)
        End Try
    End Sub

    Private Sub setBankcontrols()

        Try
            Dim strQry As String = ""
            Dim errmsg As String = ""

            Dim rsTemp As DataTable

            ' Selector 5 is the only query here that passes both the DP type and the BO id, so it
            ' should run after a DP type is chosen.
            strQry = objclsMasterother.getECSMandate(msubcompcode, 5, Cmbdptype.EditValue, Leboid.Text.Trim, mstrcommcode)
            rsTemp = DAO.getDatatable(strQry, mconnstr, mdbprovider, mdbschema(0), errmsg, mstrcommcode)

            If rsTemp IsNot Nothing Then
                If rsTemp.Rows.Count > 0 Then

                    'PARA 2

                    ctxtbankholdername.Text = rsTemp.Rows(0).Item("bank_account_holder_name").ToString.Trim
                    Ctxtbankaccnumber.Text = rsTemp.Rows(0).Item("BANk_ACNO").ToString.Trim
                    Lebankacctype.Text = rsTemp.Rows(0).Item("BANK_ACCTYPE").ToString.Trim
                    Ctxtbankbranchname.Text = rsTemp.Rows(0).Item("bank_branch_name").ToString.Trim
                    ' The holder name from this query goes into the field rather than a control;
                    ' the visible holder box is filled from bank_account_holder_name.
                    mstrbankacchfield = rsTemp.Rows(0).Item("bankacchname").ToString.Trim
                    Ctxtbankmicr.Text = rsTemp.Rows(0).Item("bank_micr").ToString.Trim
                    Ctxtbankname.Text = rsTemp.Rows(0).Item("BANKNAME").ToString.Trim

                    Ctxtbankaccnumber.Enabled = False
                    Lebankacctype.Enabled = False
                    Ctxtbankname.Enabled = False
                    Ctxtbankmicr.Enabled = False
                    Ctxtbankbranchname.Enabled = False
                    ctxtbankholdername.Enabled = False


                End If
            End If

            rsTemp = Nothing

        Catch ex As Exception
            handleException(ex, Me)
        End Try
    End Sub
#End Region

#Region "Coding Designer"
    ''' <summary>
    ''' Empties and unlocks the bank fields so they can be typed in by hand. The holder name box and
    ''' the mandate fields are left as they are.
    ''' </summary>
    Private Sub clear_bank()
        Ctxtbankaccnumber.Text = ""
        Lebankacctype.Text = ""
        Ctxtbankbranchname.Text = ""
        Ctxtbankmicr.Text = ""
        Ctxtbankname.Text = ""

        Ctxtbankaccnumber.Enabled = True
        Lebankacctype.Enabled = True
        Ctxtbankname.Enabled = True
        Ctxtbankmicr.Enabled = True
        Ctxtbankbranchname.Enabled = True
    End Sub
    ''' <summary>
    ''' Does the same reset as clear_bank, and also blanks the mandate dates, limit, frequency,
    ''' debit type and remark, then empties the DP type selection.
    ''' </summary>
    Private Sub clear_new()
        Ctxtbankaccnumber.Text = ""
        Lebankacctype.Text = ""
        Ctxtbankbranchname.Text = ""
        Ctxtbankmicr.Text = ""
        Ctxtbankname.Text = ""

        Decsmandatetodate.Text = ""
        Decsmandatefromdate.Text = ""
        ' The integer 0 is converted to the text "0", so the limit shows zero rather than blank.
        Ntxtdebitupperlimit.Text = 0
        Lefrequency.Text = ""
        Ledebittype.Text = ""
        Ctxtremark.Text = ""

        Ctxtbankaccnumber.Enabled = True
        Lebankacctype.Enabled = True
        Ctxtbankname.Enabled = True
        Ctxtbankmicr.Enabled = True
        Ctxtbankbranchname.Enabled = True
        ' Clearing Cmbdptype leaves no DP type selected, so setControls would build no query until
        ' one is chosen again.
        Cmbdptype.Clear()
    End Sub
#End Region

End Class
