' Sets up the two read-only bank-detail grids on this form: the main grid (grConldbankdetails /
' grVwldbankdetails) and the MF grid (grConMFBankDetails / grvwMFBankDetails). DevexpressLogic
' fills both grids only when the main view has no rows. For each grid it builds a query string
' with getLDBlankgrid, using mode 4 or 1 for the main grid and mode 2 for the MF grid, and turns
' it into a DataTable with GetBankDetails. It then turns off customization on both views and sets
' each column's caption, alignment, editor and visibility, looking columns up by field name, so
' the bound data must already expose those columns. Option Compare Text makes the string tests on
' CompName and lCurrentComp(16) case-insensitive.
Option Compare Text
Imports WindowsApplication1.EncryptionDecryption_AES
Imports DevExpress.Utils
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraEditors.Controls
Imports System.IO
Imports ProjCommon.Connection
Imports CCMService.Common.EncriptionHelper
Imports CCMService.Common.GeneralHelper
Partial Public Class frmBankDetailMaster
    Inherits DevExpress.XtraEditors.XtraForm
    Implements IMenuDetails

    ''' <summary>
    ''' Runs the data load once and then the column setup on every call. Any exception is sent to
    ''' ErrorLogWriter and not rethrown, so a failure part-way leaves the columns after the failing
    ''' line unconfigured.
    ''' </summary>
    Private Sub DevexpressLogic()
        Try

            Dim sqlQry_Type As String = ""
            Dim dt_Type As New DataTable
            Dim str As String = ""
            ' The button editor has to be in the grid control's repository before a column of one
            ' of its views can use it. It is assigned only to the CCL Block Trading column further
            ' down.
            grConldbankdetails.RepositoryItems.Add(repoleldbankverbut)
            ' These editors are made read-only here, before any column is bound to them. The CCL
            ' branch later assigns them to the proof, analysis-tag and upload columns.
            repcbocmbLdbankProof.ReadOnly = True
            REP_BTN_ANALYSIS_TAG.ReadOnly = True
            Rep_Btn_Upload_Bank_Document.ReadOnly = True
            ' Disabling the text editor leaves the cell with only its button, so users cannot type
            ' into it. The first button is widened to 100 and set to a glyph, but its image and
            ' tooltip are assigned only in the CCL branch below.
            repoleldbankverbut.ButtonsStyle = BorderStyles.Simple
            repoleldbankverbut.TextEditStyle = TextEditStyles.DisableTextEditor
            repoleldbankverbut.Buttons(0).Kind = ButtonPredefines.Glyph
            repoleldbankverbut.Buttons(0).Width = 100
            repoleldbankverbut.Buttons(0).Visible = True
            ' Only the main view's row count is checked, yet the MF grid is reloaded in the same
            ' block. Once the main grid has rows, a later call keeps both existing data sources
            ' and only reapplies the layout.
            If grVwldbankdetails.RowCount = 0 Then
                str = ""
                dt_Type = Nothing
                ' Picks the query mode for the main grid: "CCL" (in any letter case, because of
                ' Option Compare Text) gives mode 4, and every other company name gives mode 1.
                If CompName = "CCL" Then
                    str = getLDBlankgrid(LdId, 4, CompId)
                Else
                    str = getLDBlankgrid(LdId, 1, CompId)
                End If
                ' The query string from getLDBlankgrid and the company id go to GetBankDetails,
                ' and the resulting table becomes the main grid's data source. Binding happens
                ' before the column setup, which looks columns up by field name.
                dt_Type = GetBankDetails(str, CompId)
                grConldbankdetails.DataSource = dt_Type
                ' The local variables are cleared and reused so that the MF grid gets its own
                ' mode-2 query and its own table.
                dt_Type = Nothing
                str = ""
                str = getLDBlankgrid(LdId, 2, CompId)
                dt_Type = GetBankDetails(str, CompId)
                grConMFBankDetails.DataSource = dt_Type
            End If
            ' Both views stop grouping, filtering, sorting, the column header menu and column
            ' dragging, so the column order and layout set below are what the user always sees.
            With grVwldbankdetails
                .OptionsView.ShowGroupPanel = False
                .OptionsCustomization.AllowFilter = False
                .OptionsCustomization.AllowGroup = False
                .OptionsCustomization.AllowSort = False
                .OptionsMenu.EnableColumnMenu = False
                .OptionsCustomization.AllowColumnMoving = False
            End With
            With grvwMFBankDetails
                .OptionsView.ShowGroupPanel = False
                .OptionsCustomization.AllowFilter = False
                .OptionsCustomization.AllowGroup = False
                .OptionsCustomization.AllowSort = False
                .OptionsMenu.EnableColumnMenu = False
                .OptionsCustomization.AllowColumnMoving = False
            End With
            ' Columns are set up on the main view. Account, IFSC, bank name, branch, MICR and
            ' beneficiary fields each get a dedicated repository editor, while the beneficiary
            ' address and contact columns stay hidden.
            With grVwldbankdetails
                .Columns(gp_AccountNo).Caption = "ACCOUNT NO"
                .Columns(gp_AccountNo).AppearanceCell.TextOptions.HAlignment = HorzAlignment.Near
                .Columns(gp_AccountNo).ColumnEdit = repTxtLdBankAcc
                .Columns(gp_IFSC_Code3).Caption = "IFSC CODE"
                .Columns(gp_IFSC_Code3).AppearanceCell.TextOptions.HAlignment = HorzAlignment.Near
                .Columns(gp_IFSC_Code3).ColumnEdit = repTxtLdIFSC
                .Columns(gp_BankName).Caption = "BANKNAME"
                .Columns(gp_BankName).AppearanceCell.TextOptions.HAlignment = HorzAlignment.Near
                .Columns(gp_BankName).ColumnEdit = repTxtLdBankName
                .Columns(gp_BankName2).Caption = "BRANCH"
                .Columns(gp_BankName2).AppearanceCell.TextOptions.HAlignment = HorzAlignment.Near
                .Columns(gp_BankName2).ColumnEdit = RepTxtBankDescription
                .Columns(gp_BankAcc).Caption = "MICR CODE"
                .Columns(gp_BankAcc).AppearanceCell.TextOptions.HAlignment = HorzAlignment.Near
                .Columns(gp_BankAcc).ColumnEdit = reptxtMicrCode
                .Columns(gp_CHQ_Payable).Caption = "CHEQUE PAYABLE"
                .Columns(gp_CHQ_Payable).AppearanceCell.TextOptions.HAlignment = HorzAlignment.Near
                .Columns(gp_BankName3).Caption = "BENEFICIARY NAME"
                .Columns(gp_BankName3).AppearanceCell.TextOptions.HAlignment = HorzAlignment.Near
                ' The field name is set to the same constant that was used to look the column up,
                ' so the column stays bound to that field.
                .Columns(gp_BankName3).FieldName = gp_BankName3
                .Columns(gp_BankName3).ColumnEdit = RepTxtBankDescription
                .Columns(gp_BankAcc2).Caption = "IFSC CODE"
                .Columns(gp_BankAcc2).AppearanceCell.TextOptions.HAlignment = HorzAlignment.Near
                .Columns(gp_BankAcc2).ColumnEdit = reptxtIFSCCode
                .Columns(gp_BankAcc3).Caption = "BENEFICIARY ACCOUNT NO"
                .Columns(gp_BankAcc3).AppearanceCell.TextOptions.HAlignment = HorzAlignment.Near
                .Columns(gp_BankAcc3).ColumnEdit = repTxtLdBenAccNo
                .Columns(gp_BENEFISIARY_ADDRESS2).Caption = "BENEFICIARY ADDRESS 2"
                .Columns(gp_BENEFISIARY_ADDRESS2).Visible = False
                ' This hidden city column takes its caption from the gp_BankName value, not from a
                ' city label.
                .Columns(gp_Benificiary_City).Caption = gp_BankName
                .Columns(gp_Benificiary_City).Visible = False
                .Columns(gp_Benificiary_City).FieldName = gp_Benificiary_City
                .Columns(gp_Benificiary_State).Caption = "BENEFICIARY STATE"
                .Columns(gp_Benificiary_State).Visible = False
                .Columns(gp_Benificiary_Country).Caption = "BENEFICIARY COUNTRY"
                .Columns(gp_Benificiary_Country).Visible = False
                .Columns(gp_Benificiary_Email).Caption = "BENEFICIARY Email"
                .Columns(gp_Benificiary_Email).Visible = False
                .Columns(gp_PurposeCode).Caption = "PURPOSECODE / CREDITCODE"
                .Columns(gp_PurposeCode).Visible = False
                .Columns(gp_Defination).Caption = "DEFINATION"
                .Columns(gp_Clearing_Type).Caption = "Clear Type"
                .Columns(gp_Clearing_Type).ColumnEdit = Repo_cboclrtyp
                .Columns(gp_WMSField).Caption = "WMS Field"
                .Columns(gp_WMSField).AppearanceCell.TextOptions.HAlignment = HorzAlignment.Near
                .Columns(gp_WMSField).ColumnEdit = repcboWMSField
                .Columns(gp_WMSField).Visible = True

                .Columns(gp_flag2).Caption = "Transction Type"
                .Columns(gp_flag2).Visible = True
                .Columns(gp_Payment_Type).Caption = "Payment Type"
                .Columns(gp_Payment_Type).Visible = True
                ' The company setting at index 16 is compared as text with "True", so "TRUE" or
                ' "true" also match. Both branches give the vendor status column the same caption
                ' and editor; the setting only decides whether the column is visible.
                If lCurrentComp(16) = "True" Then
                    .Columns(gp_VendorAccountStatus).Caption = "Vendor Account Status"
                    .Columns(gp_VendorAccountStatus).ColumnEdit = RepoVendorAccountStatus
                    .Columns(gp_VendorAccountStatus).Visible = True
                Else
                    .Columns(gp_VendorAccountStatus).Caption = "Vendor Account Status"
                    .Columns(gp_VendorAccountStatus).ColumnEdit = RepoVendorAccountStatus
                    .Columns(gp_VendorAccountStatus).Visible = False
                End If
                .Columns(gp_file_Type).Caption = "File Type"
                .Columns(gp_file_Type).Visible = True

                ' The created-date column on the main grid uses reptxtCreateddate. The MF grid
                ' further down uses its own reptxtMFCreateddate.
                .Columns(gp_CreatedDate).Caption = "Created Date"
                .Columns(gp_CreatedDate).AppearanceCell.TextOptions.HAlignment = HorzAlignment.Near
                .Columns(gp_CreatedDate).ColumnEdit = reptxtCreateddate
                .Columns(gp_CreatedDate).Visible = True
                .Columns(gp_CreatedDate).FieldName = gp_CreatedDate
                .Columns(gp_ModifiedBy).Visible = False
                ' The address-verification and query-raised columns share the reppassB editor on
                ' both grids. The address column's caption is the field-name constant itself.
                .Columns(gp_addressver).Caption = gp_addressver
                .Columns(gp_addressver).AppearanceCell.TextOptions.HAlignment = HorzAlignment.Near
                .Columns(gp_addressver).ColumnEdit = reppassB
                .Columns(gp_addressver).Visible = True
                .Columns(gp_qryBnkproved).Caption = "Query Raised"
                .Columns(gp_qryBnkproved).ColumnEdit = reppassB
                .Columns(gp_qryBnkproved).Visible = True
                ' These extra columns are set up only for CCL. For other companies the
                ' block-trading, proof, upload and analysis-tag columns, if the data returns them,
                ' keep their default captions and editors.
                If CompName = "CCL" Then
                    .Columns(gp_Block_Trading).Caption = gp_Block_Trading
                    .Columns(gp_Block_Trading).Visible = True
                    .Columns(gp_Block_Trading).ColumnEdit = repoleldbankverbut
                    repoleldbankverbut.BorderStyle = BorderStyles.Flat
                    ' Takes image index 2 from ImageCollectionNew for the block-trading button, so
                    ' the collection must hold at least three images when this runs.
                    repoleldbankverbut.Buttons(0).Image = ImageCollectionNew.Images(2)
                    repoleldbankverbut.Buttons(0).ToolTip = "Block Trading"
                    .Columns(gp_LtdbankAccoverify).Caption = gp_LtdbankAccoverify
                    .Columns(gp_LtdbankAccoverify).AppearanceCell.TextOptions.HAlignment = HorzAlignment.Near
                    .Columns(gp_LtdbankAccoverify).ColumnEdit = repcbocmbLdbankProof
                    .Columns(gp_Upload_Bank_Document).Caption = gp_Upload_Bank_Document
                    .Columns(gp_Upload_Bank_Document).AppearanceCell.TextOptions.HAlignment = HorzAlignment.Near
                    .Columns(gp_Upload_Bank_Document).ColumnEdit = Rep_Btn_Upload_Bank_Document
                    .Columns(gp_Analysis_Tag).Caption = gp_Analysis_Tag
                    .Columns(gp_Analysis_Tag).AppearanceCell.TextOptions.HAlignment = HorzAlignment.Near
                    .Columns(gp_Analysis_Tag).ColumnEdit = REP_BTN_ANALYSIS_TAG
                End If
                ' Making the whole view non-editable stops in-place cell editing, even though the
                ' columns still have editors.
                grVwldbankdetails.OptionsBehavior.Editable = False
            End With
            ' The MF grid mirrors the main grid, with these differences. It adds a DPID column,
            ' uses its own editors for account number, beneficiary account and created date, and
            ' hides Payment Type. It has no vendor status or CCL-only columns.
            With grvwMFBankDetails
                .Columns(gp_MFId).Caption = "DPID"
                .Columns(gp_MFId).AppearanceCell.TextOptions.HAlignment = HorzAlignment.Near
                .Columns(gp_MFId).ColumnEdit = RepMFId1

                .Columns(gp_AccountNo).Caption = "ACCOUNT NO"
                .Columns(gp_AccountNo).AppearanceCell.TextOptions.HAlignment = HorzAlignment.Near
                .Columns(gp_AccountNo).ColumnEdit = repTxtMFBankAcc
                .Columns(gp_IFSC_Code3).Caption = "IFSC CODE"
                .Columns(gp_IFSC_Code3).AppearanceCell.TextOptions.HAlignment = HorzAlignment.Near
                .Columns(gp_IFSC_Code3).ColumnEdit = repTxtLdIFSC
                .Columns(gp_BankName).Caption = "BANKNAME"
                .Columns(gp_BankName).AppearanceCell.TextOptions.HAlignment = HorzAlignment.Near
                .Columns(gp_BankName).ColumnEdit = repTxtLdBankName
                .Columns(gp_BankName2).Caption = "BRANCH"
                .Columns(gp_BankName2).AppearanceCell.TextOptions.HAlignment = HorzAlignment.Near
                .Columns(gp_BankName2).ColumnEdit = RepTxtBankDescription
                .Columns(gp_BankAcc).Caption = "MICR CODE"
                .Columns(gp_BankAcc).AppearanceCell.TextOptions.HAlignment = HorzAlignment.Near
                .Columns(gp_BankAcc).ColumnEdit = reptxtMicrCode
                .Columns(gp_CHQ_Payable).Caption = "CHEQUE PAYABLE"
                .Columns(gp_CHQ_Payable).AppearanceCell.TextOptions.HAlignment = HorzAlignment.Near
                .Columns(gp_BankName3).Caption = "BENEFICIARY NAME"
                .Columns(gp_BankName3).AppearanceCell.TextOptions.HAlignment = HorzAlignment.Near
                .Columns(gp_BankName3).FieldName = gp_BankName3
                .Columns(gp_BankName3).ColumnEdit = RepTxtBankDescription
                .Columns(gp_BankAcc2).Caption = "IFSC CODE"
                ' On this grid the editor is assigned before the alignment. The order does not
                ' matter, because the two properties are independent.
                .Columns(gp_BankAcc2).ColumnEdit = reptxtIFSCCode
                .Columns(gp_BankAcc2).AppearanceCell.TextOptions.HAlignment = HorzAlignment.Near
                .Columns(gp_BankAcc3).Caption = "BENEFICIARY ACCOUNT NO"
                .Columns(gp_BankAcc3).AppearanceCell.TextOptions.HAlignment = HorzAlignment.Near
                .Columns(gp_BankAcc3).ColumnEdit = repTxtMFBenAccNo
                .Columns(gp_BENEFISIARY_ADDRESS2).Caption = "BENEFICIARY ADDRESS 2"
                .Columns(gp_BENEFISIARY_ADDRESS2).Visible = False
                .Columns(gp_Benificiary_City).Caption = gp_BankName
                .Columns(gp_Benificiary_City).Visible = False
                .Columns(gp_Benificiary_City).FieldName = gp_Benificiary_City
                .Columns(gp_addressver).Caption = gp_addressver
                .Columns(gp_addressver).AppearanceCell.TextOptions.HAlignment = HorzAlignment.Near
                .Columns(gp_addressver).ColumnEdit = reppassB
                .Columns(gp_addressver).Visible = True
                .Columns(gp_Benificiary_State).Caption = "BENEFICIARY STATE"
                .Columns(gp_Benificiary_State).Visible = False
                .Columns(gp_Benificiary_Country).Caption = "BENEFICIARY COUNTRY"
                .Columns(gp_Benificiary_Country).Visible = False
                .Columns(gp_Benificiary_Email).Caption = "BENEFICIARY Email"
                .Columns(gp_Benificiary_Email).Visible = False
                .Columns(gp_PurposeCode).Caption = "PURPOSECODE / CREDITCODE"
                .Columns(gp_PurposeCode).Visible = False
                .Columns(gp_Defination).Caption = "DEFINATION"
                .Columns(gp_qryBnkproved).Caption = "Query Raised"
                .Columns(gp_qryBnkproved).ColumnEdit = reppassB
                .Columns(gp_qryBnkproved).Visible = True
                ' Unlike the main grid's "Clear Type" label, this column's caption is the
                ' field-name constant.
                .Columns(gp_Clearing_Type).Caption = gp_Clearing_Type
                .Columns(gp_Clearing_Type).AppearanceCell.TextOptions.HAlignment = HorzAlignment.Near
                .Columns(gp_Clearing_Type).ColumnEdit = Repo_cboclrtyp
                .Columns(gp_WMSField).Caption = "WMS Field"
                .Columns(gp_WMSField).ColumnEdit = repcboWMSField
                .Columns(gp_WMSField).Visible = True
                .Columns(gp_flag2).Caption = "Transction Type"
                .Columns(gp_flag2).Visible = True
                .Columns(gp_Payment_Type).Caption = "Payment Type"
                .Columns(gp_Payment_Type).Visible = False
                .Columns(gp_file_Type).Caption = "File Type"
                .Columns(gp_file_Type).Visible = True
                .Columns(gp_CreatedDate).Caption = "Created Date"
                .Columns(gp_CreatedDate).AppearanceCell.TextOptions.HAlignment = HorzAlignment.Near
                .Columns(gp_CreatedDate).ColumnEdit = reptxtMFCreateddate
                .Columns(gp_CreatedDate).Visible = True
                .Columns(gp_ModifiedBy).Visible = False
                ' Sets the MF view to read-only, the same as the main view, after all of its
                ' columns are configured.
                .OptionsBehavior.Editable = False
            End With
        Catch ex As Exception
            ' Logs the exception together with this form and then ends the method quietly. The
            ' caller gets no signal that the grid setup did not finish.
            ErrorLogWriter(ex, Me)
        End Try
    End Sub

End Class
