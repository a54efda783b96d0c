' Fills lookup editors for bank CMS number, account type and POA flag, and builds the bank-detail
' grid, all from strings returned by objldmaster.getLdsetupAccount or
' objmasterlookup.getLDbanklookup with a numeric selector (8, 14, 18, 10, 1) and turned into
' tables by Utility.EnumDataTable. setuplookup configures the repository editors that setupgrid
' then attaches to grid columns. When the user leaves the standalone editors, their values are
' copied into row 0 of grVwldbankdetails. OprationMode is shared state that gates row clicks and
' POA validation. Errors are reported through Utility.ShowException rather than passed to callers.
Option Compare Text

Imports DevExpress.Utils
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Views.Grid.ViewInfo
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraEditors
Imports TORVEDOR
Imports System.Windows.Forms.VisualStyles.VisualStyleElement
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraGrid.Columns

Partial Public Class frmSetupAccounts
    Inherits DevExpress.XtraEditors.XtraForm
    Implements IMenuDetails

#Region "Variable Declaration"
    ''' <summary>
    ''' Set to True when a grid row is clicked in an editable mode. Nothing shown here reads it.
    ''' </summary>
    Dim logchanges As Boolean
    ''' <summary>
    ''' "Delete" and "View" block the row-click reload, and an empty value makes POA validation do
    ''' nothing. Option Compare Text makes these comparisons case-insensitive, so "view" also
    ''' matches.
    ''' </summary>
    Dim OprationMode As String
    ''' <summary>
    ''' The four repository editors below are attached to columns of grVwldbankdetails by setupgrid;
    ''' setuplookup sets up the first three with lookup data.
    ''' </summary>
    Dim repleldbankname As RepositoryItemLookUpEdit
    Dim repleldbrcode As RepositoryItemGridLookUpEdit
    Dim repleldbankactype As RepositoryItemImageComboBox
    Dim replapoaflag As RepositoryItemCheckEdit
    ''' <summary>
    ''' Holds the account-type table from the latest leldbankactype handle creation; each load
    ''' replaces it.
    ''' </summary>
    Dim dtBank As System.Data.DataTable
    Dim objldmaster As clsLdmasterdetails
    Dim objmasterlookup As clsMasterLookup
#End Region


#Region "Form level events"
    ''' <summary>
    ''' DataSource is cleared first, so the check below always passes and the CMS list is refetched
    ''' every time the window handle is created.
    ''' </summary>
    Private Sub leldBankCMS_HandleCreated(sender As Object, e As EventArgs) Handles leldBankCMS.HandleCreated
        Dim st As String = ""
        Dim errmsg As String = ""
        leldBankCMS.Properties.DataSource = Nothing
        Try
            With leldBankCMS
                If .Properties.DataSource Is Nothing Then
                    ' Selector 8 returns the CMS list. If EnumDataTable returns Nothing,
                    ' .DefaultView throws and the error goes to ShowException.
                    st = objldmaster.getLdsetupAccount(ModuleTypeID, 8, False, "", "", Utility.ErrorMessage)
                    .Properties.DataSource = Utility.EnumDataTable(st, Utility.ErrorMessage).DefaultView

                    ' The column-count guard keeps a recreated handle from adding duplicate popup
                    ' columns.
                    If .Properties.Columns.Count = 0 Then
                        .Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo(Conts_banklookup.Cmsno, 30, Conts_banklookup.CmsName))
                        .Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo(Conts_banklookup.CmsName, 10, Conts_banklookup.CmsName))
                    End If
                    ' Display and value members are both Cmsno, so EditValue holds the CMS number
                    ' itself.
                    .Properties.DisplayMember = Conts_banklookup.Cmsno
                    .Properties.ValueMember = Conts_banklookup.Cmsno
                    .Properties.SearchMode = SearchMode.AutoComplete
                End If
            End With
        Catch ex As Exception
            Utility.ShowException(ex, Me)
        End Try
    End Sub
    ''' <summary>
    ''' The data source is cleared and then reassigned only when the account-type query returns
    ''' rows. An empty or null result leaves the editor with no list instead of throwing.
    ''' </summary>
    Private Sub leldbankactype_HandleCreated(sender As Object, e As EventArgs) Handles leldbankactype.HandleCreated
        Dim st As String = ""
        Dim errmsg As String = ""
        leldbankactype.Properties.DataSource = Nothing
        Try
            ' Selector 18 is also used for repleldbrcode in setuplookup, so both editors offer the
            ' same account types.
            st = objldmaster.getLdsetupAccount(ModuleTypeID, 18, False, "", "", Utility.ErrorMessage)
            dtBank = Utility.EnumDataTable(st, Utility.ErrorMessage)
            If dtBank IsNot Nothing Then
                If dtBank.Rows.Count > 0 Then
                    With leldbankactype
                        .Properties.DataSource = dtBank.DefaultView
                        If .Properties.Columns.Count = 0 Then
                            .Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo(Conts_banklookup.acType, 30, Conts_banklookup.acType))
                        End If
                        .Properties.DisplayMember = Conts_banklookup.acType
                        .Properties.ValueMember = Conts_banklookup.acType
                        .Properties.AutoHeight = True
                        .Properties.ShowPopupShadow = False
                        .Properties.SearchMode = SearchMode.AutoComplete
                        ' Space closes the popup. With the text box hidden, the user can only pick
                        ' from the list and cannot type.
                        .Properties.CloseUpKey = New KeyShortcut(Keys.Space)
                        .Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.HideTextEditor
                    End With
                End If
            End If
        Catch ex As Exception
            Utility.ShowException(ex, Me)
        End Try
    End Sub
    ''' <summary>
    ''' Unlike the other two handlers, DataSource is not cleared here, so a recreated handle skips
    ''' the reload. That check is the only thing that stops the column below from being added twice.
    ''' </summary>
    Private Sub leldbankpoaflag_HandleCreated(sender As Object, e As EventArgs) Handles leldbankpoaflag.HandleCreated
        Dim st As String = ""
        Dim errmsg As String = ""
        Try
            With leldbankpoaflag
                If .Properties.DataSource Is Nothing Then
                    st = objldmaster.getLdsetupAccount(ModuleTypeID, 14, False, "", "", Utility.ErrorMessage)
                    .Properties.DataSource = Utility.EnumDataTable(st, Utility.ErrorMessage).DefaultView
                    .Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo(Conts_eCentOTP.PoaName, 8, Conts_eCentOTP.POaDisplayText))
                    .Properties.DisplayMember = Conts_eCentOTP.PoaName
                    .Properties.ValueMember = Conts_eCentOTP.PoaName

                    .Properties.ShowPopupShadow = False
                    .Properties.SearchMode = SearchMode.AutoComplete
                End If
            End With
        Catch ex As Exception
            Utility.ShowException(ex, Me)
        End Try
    End Sub

#End Region

#Region "Form Control Events"

    ''' <summary>
    ''' Clicks do nothing in Delete or View mode. The key passed on is the text of the account-code
    ''' box, not a value taken from the clicked row.
    ''' </summary>
    Private Sub grvwFirmDetail_RowCellClick(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Grid.RowCellClickEventArgs) Handles grvwFirmDetail.RowCellClick
        Try
            If OprationMode = "Delete" Or OprationMode = "View" Then
                Exit Sub
            End If
            logchanges = True
            Dim pancardno As String = ctxtAcCode.Text.ToString().Trim()
            LoadAccountDetails(pancardno)
        Catch ex As Exception
            Utility.ShowException(ex, Me)
        End Try
    End Sub
    ''' <summary>
    ''' Unrecognised names match no Case and do nothing. Matching ignores case, so "BankLookup" also
    ''' hits the first branch.
    ''' </summary>
    Private Sub setuplookup(ByRef lookupname As String)
        Dim errmsg As String = ""
        Dim st As String = ""
        Dim dt As DataTable
        Dim cnt As Integer = 0
        ' These two lines run before the Try, so an exception here reaches the caller instead of
        ' ShowException.
        repleldbankactype.CloseUpKey = New KeyShortcut(Keys.Space)
        repleldbankactype.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.HideTextEditor
        Try
            Select Case lookupname
                Case "banklookup"
                    st = objmasterlookup.getLDbanklookup(ModuleTypeID, 1, "", Utility.ErrorMessage)
                    dt = Utility.EnumDataTable(st, Utility.ErrorMessage)
                    If dt IsNot Nothing Then
                        If dt.Rows.Count > 0 Then
                            With repleldbankname
                                .DataSource = Nothing
                                .DataSource = dt.DefaultView
                                .DisplayMember = Conts_banklookup.Bankcode
                                .ValueMember = Conts_banklookup.Bankcode
                                .AutoHeight = False
                                ' NullText is shown in cells that have no value.
                                .NullText = ContsgridLookup.Selectholding

                                .SearchMode = DevExpress.XtraEditors.Controls.SearchMode.AutoComplete
                                .CloseUpKey = New KeyShortcut(Keys.Space)
                                .TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.HideTextEditor
                            End With
                        End If
                    End If
                    dt = Nothing
                ' Loads the account-type list into the grid lookup that setupgrid attaches to the
                ' acType column.
                Case "ldsetupaccount"
                    dt = Nothing
                    st = objldmaster.getLdsetupAccount(ModuleTypeID, 18, False, "", "", Utility.ErrorMessage)
                    dt = Utility.EnumDataTable(st, Utility.ErrorMessage)
                    If dt IsNot Nothing Then
                        If dt.Rows.Count > 0 Then
                            With repleldbrcode
                                .DataSource = dt.DefaultView
                                .DisplayMember = Conts_banklookup.acType
                                .ValueMember = Conts_banklookup.acType
                                .AutoHeight = True
                                .AutoComplete = True
                                .CloseUpKey = New KeyShortcut(Keys.Space)
                                .TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.HideTextEditor
                            End With
                        End If
                    End If
                    dt = Nothing
            End Select
        Catch ex As Exception
            Utility.ShowException(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' Clears the grid's data source and reloads it from selector 10 only when the view then
    ''' reports zero rows.
    ''' </summary>
    Private Sub setupgrid()
        Try
            Dim st As String = ""
            Dim dt As DataTable = New DataTable
            Dim errmsg As String = ""
            grConldbankdetails.DataSource = Nothing
            If grVwldbankdetails.RowCount = 0 Then
                dt = Nothing
                st = objldmaster.getLdsetupAccount(ModuleTypeID, 10, False, "", "", Utility.ErrorMessage)
                dt = Utility.EnumDataTable(st, Utility.ErrorMessage)
                ' A Nothing result from EnumDataTable makes .DefaultView throw, and ShowException
                ' reports it.
                grConldbankdetails.DataSource = dt.DefaultView
                With grVwldbankdetails
                    ' Widths are set by position, so the result must have at least eight columns
                    ' in a fixed order. The named lookups below also expect those fields to be
                    ' present.
                    .Columns(0).Width = 150
                    .Columns(1).Width = 90
                    .Columns(2).Width = 90
                    .Columns(3).Width = 110
                    .Columns(4).Width = 90
                    .Columns(5).Width = 90
                    .Columns(6).Width = 67
                    .Columns(7).Width = 60
                    .Columns(Conts_banklookup.CmsName).ColumnEdit = repleldbankname
                    .Columns(Conts_banklookup.acType).ColumnEdit = repleldbrcode
                    .Columns(Conts_banklookup.DefaultPoa).ColumnEdit = repleldbankactype
                    .Columns(Conts_banklookup.Poaflag).ColumnEdit = replapoaflag
                    .Columns(Conts_banklookup.Srno).Visible = False
                    .Columns(Conts_banklookup.Id).Visible = False
                    ' Resets the standalone account-type and POA editors to their defaults, so
                    ' they match the freshly loaded grid.
                    leldbankactype.Text = Conts_banklookup.DefaultAcType
                    leldbankpoaflag.Text = "N"
                End With
            End If
        Catch ex As Exception
            Utility.ShowException(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' When the account-type editor is left with non-blank text, that text is written into row 0 of
    ''' the grid. sender.Text is resolved at run time through late binding on Object.
    ''' </summary>
    Private Sub leldbankactype_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles leldbankactype.Validating
        Try
            If sender.Text.Trim <> "" Then
                grVwldbankdetails.SetRowCellValue(0, Conts_banklookup.acType, Me.leldbankactype.Text.ToString().Trim())
            End If
        Catch ex As Exception
            Utility.ShowException(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' Maps the POA editor to a Y/N flag in row 0. Blank or "N" (also "n", given text comparison)
    ''' gives "N", and any other text, for example "Yes", gives "Y".
    ''' </summary>
    Private Sub leldbankpoaflag_Validating(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles leldbankpoaflag.Validating
        Try
            If OprationMode = "" Then Exit Sub

            If leldbankpoaflag.Text = "" Or leldbankpoaflag.Text = "N" Then
                grVwldbankdetails.SetRowCellValue(0, Conts_banklookup.DefaultPoa, "N")
            Else
                grVwldbankdetails.SetRowCellValue(0, Conts_banklookup.DefaultPoa, "Y")

            End If
        Catch ex As Exception
            Utility.ShowException(ex, Me)
        End Try

    End Sub

    ''' <summary>
    ''' Leaving a non-blank account number writes the bank id, bank name, account number, account
    ''' type and POA flag into row 0. If either lookup's EditValue is Nothing, ToString throws, and
    ''' the remaining cells stay unset.
    ''' </summary>
    Private Sub ctxtBankAcNo_Validating(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles ctxtldbankacno.Validating
        Try
            If sender.Text.Trim <> "" Then
                With grVwldbankdetails
                    .SetRowCellValue(0, Conts_banklookup.BankId, leldBankName.EditValue.ToString())
                    ' The bank editor's display text goes to the CmsName column, while its
                    ' EditValue goes to BankId.
                    .SetRowCellValue(0, Conts_banklookup.CmsName, leldBankName.Text)
                    .SetRowCellValue(0, Conts_banklookup.AcNo, sender.Text.Trim)
                    .SetRowCellValue(0, Conts_banklookup.acType, leldbankactype.EditValue.ToString())
                End With
                If leldbankpoaflag.Text = "" Or leldbankpoaflag.Text = "N" Then
                    grVwldbankdetails.SetRowCellValue(0, Conts_banklookup.DefaultPoa, "N")
                Else
                    grVwldbankdetails.SetRowCellValue(0, Conts_banklookup.DefaultPoa, "Y")
                End If
            Else
                ' A blank account number clears the bank entry fields and rebuilds the grid.
                ' Through setupgrid, this also resets the account-type and POA editors to their
                ' defaults.
                leldBankName.EditValue = ""
                leldBankCMS.EditValue = ""
                ctxtldbankacno.Text = ""
                ctxtldbankmicr.Text = ""
                ctxtldbrcode.Text = ""
                setupgrid()
            End If
        Catch ex As Exception
            Utility.ShowException(ex, Me)
        End Try
    End Sub
#End Region

End Class
