' Runs a data-mismatch report screen. On load it sets up the date-range editors and a fixed
' toolbar, then fills a checked LD combo from the database through fillcombo. The form can be
' closed only through Toolbar_RptClose_Click, which asks for confirmation, sets mbClosed so
' FormClosing stops cancelling, and re-enables the menu entry. Option Compare Text makes every
' string comparison here case-insensitive, including the supervisor check and the empty-string
' checks.
Option Compare Text

Imports CCMService.Common
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraReports.UI
Imports DevExpress.XtraEditors
Imports DevExpress.Xpo.DB

''' <summary>
''' Form class for FrmDatamismatchReport.
''' </summary>
Partial Public Class FrmDatamismatchReport
    Inherits DevExpress.XtraEditors.XtraForm

    Dim dtSearch As DataTable
    Dim moToolBar As LDToolBar
    Dim LdFun As LDcommonFunctions
    Dim mbCleared As Boolean
    ''' <summary>
    ''' Stays False until the toolbar close is confirmed. While it is False, FormClosing cancels
    ''' every close attempt, including the window's own close button.
    ''' </summary>
    Dim mbClosed As Boolean

    ''' <summary>
    ''' Built once in Load from the login LD code and subtype.
    ''' </summary>
    Dim Ldsubtype As String
    ''' <summary>
    ''' Check editor whose checked state maps to 1D and whose unchecked, grayed and null states all
    ''' map to 0D, as configured at the end of Load.
    ''' </summary>
    Dim chkcmbbolStatus As New DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit

#Region "Shortcut Key Option"

#End Region

#Region "Form Events"

    ''' <summary>
    ''' Prevents closing the form unless it was closed through the toolbar.
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    Private Sub FrmDatamismatchReport_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Try
            ' Any close not started by Toolbar_RptClose_Click is cancelled here.
            If mbClosed = False Then
                e.Cancel = True
            End If
            ' Runs on every close attempt, cancelled or not, because it sits outside the If.
            corecurrentdate()
        Catch ex As Exception
            showerror(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' Set toolbar properties.
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub FrmDatamismatchReport_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load
        Me.Left = 0
        Me.Top = 0

        cmbOption.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.DisableTextEditor


        ddpFromdate.EnterMoveNextControl = True
        ddpTodate.EnterMoveNextControl = True

        ddpFromdate.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.DateTimeAdvancingCaret
        ddpTodate.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.DateTimeAdvancingCaret

        ' For example, if gsLDCode is "ABC/" and the subtype is neither blank nor supervisor, the
        ' trailing slash is removed, giving "ABC" & c_System_Level & subtype & ")". A blank or
        ' supervisor subtype keeps only the trimmed code.
        If (gsLDsubtype.Trim = "" Or gsLDsubtype = CCMService.Constants.c_supervisor) Then
            Ldsubtype = Trim(gsLDCode)
        Else
            Ldsubtype = Trim(gsLDCode).TrimEnd(CType("/", Char)) & CCMService.Constants.c_System_Level & gsLDsubtype.Trim & ")"
        End If
        '''''''''''''''''''Create Tool bar type
        Dim toolBar As New LDToolBar
        Dim Vargroup1 As New ArrayList
        Vargroup1.Add(CCMService.Constants.c_Toolbar_New)
        Vargroup1.Add(CCMService.Constants.c_Toolbar_Pdf)
        ' ArrayList.Add returns the new item's index, so vblast is 2 and vbclose is 3.
        Dim vblast = Vargroup1.Add(CCMService.Constants.c_Toolbar_Excel)
        Dim vbclose = Vargroup1.Add(CCMService.Constants.c_Toolbar_Close)
        Vargroup1.Add(CCMService.Constants.c_Toolbar_Exceptional)
        toolBar.LD_ToolBar(Me, BarManagerRptAll, Bar1, Vargroup1)
        ddpFromdate.EditValue = Date.Today
        ddpTodate.EditValue = Date.Today
        ' The dates and option are set before fillcombo so the form opens with today's range and
        ' the first option selected.
        cmbOption.SelectedIndex = 0
        fillcombo()

        With chkcmbbolStatus
            .ValueChecked = 1D
            .ValueUnchecked = 0D
            .ValueGrayed = 0D
            .NullStyle = DevExpress.XtraEditors.Controls.StyleIndeterminate.Grayed
            .NullText = 0D
            .ValueGrayed = 0D
        End With

    End Sub

#End Region

#Region "Toolbar option"


    ''' <summary>
    ''' Closes the form after confirmation.
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub Toolbar_RptClose_Click(sender As Object, e As System.EventArgs)

        Try
            If XtraMessageBox.Show(c_Message001, "" & Me.Text, MessageBoxButtons.YesNo, MessageBoxIcon.Question) = System.Windows.Forms.DialogResult.Yes Then

                mbCleared = True
                ' Must be set before Me.Close, or FormClosing would cancel this close too.
                mbClosed = True
                With My.Forms.frmMenu
                    ' Re-enables the menu entry so the report can be opened again after this form
                    ' is gone.
                    .mnuDatamissmatchReport.Enabled = True
                End With
                LdFun = Nothing
                moToolBar = Nothing
                dtSearch = Nothing
                Me.Close()
            End If

        Catch ex As Exception
            showerror(ex, Me)
        End Try

    End Sub

#End Region

#Region "Fill combo"

    ''' <summary>
    ''' Fill the LD subtype combo.
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub fillcombo()
        Dim bankquery As String = ""
        Dim LDsubtypequery As String = ""
        Try

            With chkcmbLDsubtype
                Dim item As DevExpress.XtraEditors.Controls.CheckedListBoxItem

                ' Clears any previous selection before the data source is replaced.
                For Each item In chkcmbLDsubtype.Properties.Items
                    If item.CheckState = CheckState.Checked Then item.CheckState = CheckState.Unchecked
                Next

                .Properties.DataSource = Nothing 'set combo datasource as nothing
                '''fill LD combo
                If .Properties.DataSource Is Nothing Then
                    bankquery = ""
                    ' The GENERAL row gets a NULL ldcode, so picking it yields no code value.
                    bankquery += vbCrLf & "select distinct ld.ldname ldname,CASE WHEN LD.LDNAME='GENERAL' THEN NULL ELSE ld.ldcode END ldcode  "
                    bankquery += vbCrLf & "from ld_oauth_token lod "
                    bankquery += vbCrLf & "join ldmast ld on ld.ldcode= lod.ldcode "
                    bankquery += ""
                    bankquery += ""
                    bankquery += ""
                    bankquery += ""
                    bankquery += ""
                    bankquery += ""
                    bankquery += ""
                    bankquery += ""
                    bankquery += ""
                    bankquery += ""
                    bankquery += ""
                    bankquery += ""
                    bankquery += ""
                    bankquery += ""
                    bankquery += ""
                    bankquery += ""
                    bankquery += ""
                    bankquery += ""
                    bankquery += ""
                    bankquery += ""
                    bankquery += ""
                    bankquery += ""

                    ' Only when gsSqlEncrypt is empty is the query salted, logged and encrypted.
                    ' Otherwise the plain text goes to getDataSet.
                    If gsSqlEncrypt = "" Then
                        Dim saltBytes(3) As Byte
                        Using rng As New System.Security.Cryptography.RNGCryptoServiceProvider
                            rng.GetBytes(saltBytes)
                        End Using
                        ' The top 24 bits of 4 random bytes are divided by 2^24, giving a fraction
                        ' in [0, 1). For example, 0x80000000 >> 8 is 8388608, which divided by
                        ' 16777216 is 0.5. The result is stored in gsSqlSalt and appended to the
                        ' query.
                        gsSqlSalt = CStr(CSng((BitConverter.ToUInt32(saltBytes, 0) >> 8) / 16777216.0))
                        bankquery = bankquery & "" & gsSqlSalt
                        CCMService.Common.Logger.WriteLog(LogCategory.Information, "LDsubtypequery>>>>" & bankquery)
                        bankquery = CommonCryptoEngine.EncryptSql(bankquery, CCMService.Constants.c_SqlQueryEncryptionKey)
                        CCMService.Common.Logger.WriteLog(LogCategory.Information, "Encrypted LDsubtypequery...," & bankquery)
                    End If
                    .Properties.DataSource = getDataSet(bankquery, gsSqlEncrypt)

                    .Properties.DisplayMember = "ldname"
                    ' The value member must match the ldcode column returned by the query, since
                    ' names are compared case-insensitively.
                    .Properties.ValueMember = "LDCODE"
                    .Properties.ShowPopupShadow = False


                End If

            End With
        Catch ex As Exception
            ' Errors are shown with no owner form, and the combo keeps whatever state it had
            ' reached.
            showerror(ex, Nothing)
            Exit Sub

        End Try

    End Sub

#End Region

End Class
