' Binds the annual-income and marital-status lookup editors of three parallel control groups
' (fhkra, shkra, thkra) and filters keystrokes for many text boxes. Each lookup fills itself the
' first time its window handle is created: clsobj builds an SQL string, generateColsSetDataSource
' runs it, and the editor is bound to the result's DefaultView with code and description columns.
' Only the fhkra lookups refuse to lose focus while empty. Option Compare Text makes string
' comparisons here, such as the empty-text checks, case-insensitive.
Option Compare Text

Imports DevExpress.Utils
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraTreeList.Columns

Partial Public Class FrmKRADetails
    Inherits DevExpress.XtraEditors.XtraForm
    Implements IMenuDetails

    ''' <summary>
    ''' Builds the lookup SQL for both HandleCreated handlers, so it must hold an instance before
    ''' those handles are created; otherwise the call fails and goes to handleError.
    ''' </summary>
    Dim clsobj As TORVEDOR.clsMasterLookup


    ''' <summary>
    ''' Serves all three annual-income lookups; sender is a late-bound Object, so Properties is
    ''' resolved at run time.
    ''' </summary>
    Private Sub lefhkraAnnualIncome_HandleCreated(sender As Object, e As EventArgs) Handles lefhkraAnnualIncome.HandleCreated, lethkraannualincome.HandleCreated, leshkraannualincome.HandleCreated
        Dim strSQL As String = ""
        Dim strMessage As String = ""
        Try
            ' HandleCreated fires again whenever a handle is recreated; skipping a bound editor
            ' avoids a second query and duplicate columns.
            If sender.Properties.DataSource IsNot Nothing Then Exit Sub
            ' Apart from the getter name, the literal 1 here against 2 in the marital-status
            ' handler is the only difference in the getter arguments.
            strSQL = clsobj.getAnnualincome(constantclass.CLNTCDE, 1, constantclass.CLIENTMASTER)
            With sender
                .Properties.DataSource = generateColsSetDataSource(strSQL, constantclass.CLNTCODE, constantclass.flex12VALTYP, constantclass.arrFlags(0), strMessage, constantclass.CLIENTMASTER).DefaultView
                .Properties.ShowHeader = False
                .Properties.SearchMode = DevExpress.XtraEditors.Controls.SearchMode.AutoComplete
                ' Together with AutoComplete, the list stays closed while typing; Space closes it
                ' when opened.
                .Properties.ShowDropDown = DevExpress.XtraEditors.Controls.ShowDropDown.Never
                .Properties.CloseUpKey = New DevExpress.Utils.KeyShortcut(Keys.Space)
                .Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo(constantclass.flex12VALFLD, 20, constantclass.flex12VALCODE))
                .Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo(constantclass.flex12VALDESC, 20, constantclass.flex12VALDESCCAPTION))
                ' The editor shows the flex12VALFLD column but its EditValue comes from
                ' flex12VALDESC, which is hidden in the list.
                .Properties.DisplayMember = constantclass.flex12VALFLD
                .Properties.ValueMember = constantclass.flex12VALDESC
                .Properties.Columns(constantclass.flex12VALDESC).Visible = False
                ' Hiding the text box means a value can only come from the list, not from free
                ' typing.
                .Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.HideTextEditor
            End With
        Catch ex As Exception
            ' If the failure happens before DataSource is assigned, it stays Nothing and the next
            ' handle creation tries again.
            handleError(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' Wired only to the fhkra annual-income lookup; the other two groups accept an empty value.
    ''' </summary>
    Private Sub lefhkraAnnualIncome_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles lefhkraAnnualIncome.Validating
        If lefhkraAnnualIncome.Text = "" Then
            toolTipController1.ShowToolTip(lefhkraAnnualIncome, constantclass.NotProper, SystemIcons.Exclamation.ToBitmap, DevExpress.Utils.ToolTipLocation.LeftCenter, True)
            ' Cancelling keeps focus on the editor until a value is chosen.
            e.Cancel = True
        End If
    End Sub


    ''' <summary>
    ''' Same lazy binding as the annual-income handler, for all three marital-status lookups.
    ''' </summary>
    Private Sub lefhkraMaritalstatus_HandleCreated(sender As Object, e As EventArgs) Handles lefhkraMaritalstatus.HandleCreated, lethkramaritalstatus.HandleCreated, leshkramaritalstatus.HandleCreated
        Dim strSQL As String = ""
        Dim strMessage As String = ""
        Try
            If sender.Properties.DataSource IsNot Nothing Then Exit Sub
            strSQL = clsobj.getMaritalstatus(constantclass.CLNTCDE, 2, constantclass.CLIENTMASTER)
            With sender
                .Properties.DataSource = generateColsSetDataSource(strSQL, constantclass.CLNTCODE, constantclass.flex12VALTYP, constantclass.arrFlags(0), strMessage, constantclass.CLIENTMASTER).DefaultView
                .Properties.ShowHeader = False
                .Properties.SearchMode = DevExpress.XtraEditors.Controls.SearchMode.AutoComplete
                .Properties.ShowDropDown = DevExpress.XtraEditors.Controls.ShowDropDown.Never
                .Properties.CloseUpKey = New DevExpress.Utils.KeyShortcut(Keys.Space)
                .Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo(constantclass.MaritalStatusCode, 20, constantclass.CodeCaption))
                .Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo(constantclass.MaritalStatusDesc, 20, constantclass.DescCaption))
                ' Here the description is displayed and the hidden code is the EditValue, the
                ' reverse of the annual-income layout.
                .Properties.DisplayMember = constantclass.MaritalStatusDesc
                .Properties.ValueMember = constantclass.MaritalStatusCode
                .Properties.Columns(constantclass.MaritalStatusCode).Visible = False
                .Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.HideTextEditor
            End With
        Catch ex As Exception
            handleError(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' Like the annual-income check, only the fhkra marital-status lookup blocks an empty value.
    ''' </summary>
    Private Sub lefhkraMaritalstatus_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles lefhkraMaritalstatus.Validating
        If lefhkraMaritalstatus.Text = "" Then
            toolTipController1.ShowToolTip(lefhkraMaritalstatus, constantclass.MaritalNotProper, SystemIcons.Exclamation.ToBitmap, DevExpress.Utils.ToolTipLocation.LeftCenter, True)
            e.Cancel = True
        End If
    End Sub

    ''' <summary>
    ''' One keystroke filter shared by about fifty boxes; every sender must expose
    ''' MaskSettings.MaskExpression, since it is read late-bound.
    ''' </summary>
    Private Sub ctxtfhkraPFRrefid_KeyPress(sender As System.Object, e As System.Windows.Forms.KeyPressEventArgs) Handles ctxtfhkraIPVOrgname.KeyPress, ctxtfhkraIPVDesignation.KeyPress, ctxtfhkraIPVPersonname.KeyPress, ctxtfhkraoccupationother.KeyPress, ntxtfhkranetworth.KeyPress, ctxtfhkracomstatuscommotherdet.KeyPress, ctxtfhkrapfrstateother.KeyPress, ctxtfhkraPFRrefid.KeyPress, ctxtfhkracorrstateother.KeyPress, ctxtfhkracorrrefid.KeyPress, ctxtfhkraapplno.KeyPress, ctxtfhkraadharno.KeyPress, ctxtfhkraincorpoplace.KeyPress, ctxtfhkraregno.KeyPress, ctxtshkrafax.KeyPress, ctxtshkraotheroccup.KeyPress, ntxtshkranetworth.KeyPress, ctxtshkrapfrrefid.KeyPress, ctxtshkracorrrefid.KeyPress, ctxtshkraIPVOrgname.KeyPress, ctxtshkraIPVDesignation.KeyPress, ctxtshkraIPVPersonname.KeyPress, ctxtshkramobile.KeyPress, ctxtshkraofficeno.KeyPress, ctxtshkraresno.KeyPress, ctxtshkrastdno.KeyPress, ctxtshkraisdno.KeyPress, ctxtshkraadharno.KeyPress, ctxtshkrapfrstateother.KeyPress, ctxtshkracorrstateother.KeyPress, ctxtthkraadharno.KeyPress, ctxtthkrapfrrefid.KeyPress, ctxtthkrapfrstateother.KeyPress, ctxtthkracorrstateother.KeyPress, ctxtthkracorrrefid.KeyPress, ctxtthkraisdno.KeyPress, ctxtthkrastdno.KeyPress, ctxtthkraresidence.KeyPress, ctxtthkraofficeno.KeyPress, ctxtthkramobile.KeyPress, ctxtthkrafaxno.KeyPress, ctxtthkraregno.KeyPress, ntxtthkranetworth.KeyPress, cTxtClientCode.KeyPress, ctxtfhkraincorpootherinfo.KeyPress, ctxtDeclarationplace.KeyPress, ctxtIPVEMPCode.KeyPress, ctxtTaxIdNumber.KeyPress, ctxtIPVBranch.KeyPress, ctxtthkrafathername.KeyPress
        Try
            Dim cc As New clsValidate.CustomValidationRule
            ' Each box is checked against its own mask expression under KeyPressRule, so boxes
            ' with different masks accept different characters.
            Dim blnRetval As Boolean = cc.Validate(Me, e.KeyChar, sender.MaskSettings.MaskExpression, constantclass.KeyPressRule, False)

            If blnRetval = False Then
                ' A rejected keystroke is replaced with Chr(0) rather than marked as handled.
                e.KeyChar = Chr(0)
            End If
        Catch ex As Exception
            ' An exception raised before the replacement leaves KeyChar as typed, so the key
            ' passes through.
            handleError(ex, Me)
        End Try
    End Sub

End Class
