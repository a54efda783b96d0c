' Loads this parameter form's grids and lookup editors from the database: each routine first reads
' a parameter value through clsUL.getParameter, then passes that value to a getDataTable call and
' binds the table it returns. showInvalidatedData picks the query and the grid by a tab's caption,
' while PopulateFromDB prepares the firm lookup and the status check list. With Option Compare
' Text, string comparisons such as the tab-caption Select Case ignore letter case. Any exception
' in either routine is handed to displayException with this form.
Option Compare Text

Imports System
Imports System.Data
Imports System.Data.OleDb
Imports TORVEDOR
Imports CCMService.Entity
Imports System.Security.Cryptography

Partial Public Class frmParameter
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Not created here; both routines call through it, so it must be set before either of them
    ''' runs.
    ''' </summary>
    Dim clsUL As clsUtility

#Region "COMMON ROUTIESN"

    ''' <summary>
    ''' Only the TabPCF and tabEmp captions load anything; any other caption matches no Case, and
    ''' the method does nothing.
    ''' </summary>
    Private Sub showInvalidatedData(ByRef tabcaption As String)
        Try
            Dim strParamValue As String = String.Empty
            Dim e As String = ""
            Dim dt As DataTable


            Select Case tabcaption
                Case TabPCF.Text

                    strParamValue = clsUL.getParameter(DefaultValues.ParamGroup, LI_PARAM_VALUES_CATEGORIES.ME_LICENCE, "", "", DefaultValues.CreatedUpdatedBY)

                    ' e is passed in to receive an error text, but this branch does not check it
                    ' and binds only a table that has rows.
                    dt = clsDATABASEMANAGER.getDataTable(strParamValue, CreationDB, TableName, WhereArgs(0), e, DefaultValues.CreatedUpdatedBY)

                    If Not dt Is Nothing Then
                        If dt.Rows.Count > 0 Then
                            grConldfirm.DataSource = dt.DefaultView
                            grVwldfirm.ShowFindPanel()

                        End If
                    End If
                    dt = Nothing
                Case tabEmp.Text

                    strParamValue = clsUL.getParameter(DefaultValues.ParamGroup, LI_PARAM_VALUES_CATEGORIES.WRK_BRANCHES, "", "", DefaultValues.CreatedUpdatedBY)

                    dt = clsDATABASEMANAGER.getDataTable(strParamValue, CreationDB, TableName, WhereArgs(0), e, DefaultValues.CreatedUpdatedBY)

                    ' Here the first two characters of the trimmed error text are compared with
                    ' Errors.F2; any other prefix shows the text after those two characters and
                    ' returns before the branch grid is bound.
                    If e.Trim.Substring(0, 2) <> Errors.F2 Then
                        DevExpress.XtraEditors.XtraMessageBox.Show(e.Substring(2).Trim, Titel & Me.Text, MessageBoxButtons.OK)
                        Return
                    End If

                    If Not dt Is Nothing Then
                        If dt.Rows.Count > 0 Then
                            grConLDBranches.DataSource = dt.DefaultView

                        End If
                    End If

            End Select


        Catch ex As Exception
            displayException(ex, Me)
        End Try
    End Sub

#End Region

#Region "POP DATA ROUTINES"
    Private Sub PopulateFromDB()
        Try

            Dim strParamValue As String = ""
            Dim e As String = ""
            Dim dt As DataTable = Nothing



            lejvimportac.Properties.DataSource = Nothing

            ' The region list is narrowed by the current default firm text, and the lookup's data
            ' source is replaced on each call.
            strParamValue = clsUL.getParameter(DefaultValues.ParamGroup, Gl_PARAM_VALUES_CATEGORIES.REGION_LIST, "", ctxtDefaultFirm.Text, DefaultValues.CreatedUpdatedBY)

            dt = clsDATABASEMANAGER.getDataTable(strParamValue, CreationDB, TableName, WhereArgs(0), e, DefaultValues.CreatedUpdatedBY)
            lejvimportac.Properties.DataSource = dt.DefaultView
            lejvimportac.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.HideTextEditor

            lejvimportac.Properties.ShowPopupShadow = False
            lejvimportac.Properties.SearchMode = DevExpress.XtraEditors.Controls.SearchMode.AutoComplete

            ' This guard keeps repeated calls from adding the two columns again.
            If lejvimportac.Properties.Columns.Count = 0 Then
                lejvimportac.Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("LD_UOM_CODE", 20, "Branch Code"))
                lejvimportac.Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("FIRM_NAME", 20, "Firm Name"))


                ' Display and value are both FIRM_NAME, so the editor's value is the firm name
                ' while the code column stays hidden.
                lejvimportac.Properties.DisplayMember = "FIRM_NAME"
                lejvimportac.Properties.ValueMember = "FIRM_NAME"
                lejvimportac.Properties.Columns("LD_UOM_CODE").Visible = False

            End If

            ' The status list is loaded only once; later calls keep the existing data source.
            If chkcboPANRestrictStatus.Properties.DataSource Is Nothing Then
                strParamValue = clsUL.getParameter(DefaultValues.ParamGroup, Gl_PARAM_VALUES_CATEGORIES.ACTIVE_SUTS_STATUS_LIST, "", "", DefaultValues.CreatedUpdatedBY)
                chkcboPANRestrictStatus.Properties.DataSource = getDataTable(strParamValue, DefaultValues.CreatedUpdatedBY)
                chkcboPANRestrictStatus.Properties.DisplayMember = "sts_name"
                chkcboPANRestrictStatus.Properties.ValueMember = "sts_code"
                chkcboPANRestrictStatus.Properties.ShowPopupShadow = False
            End If
            ' Reset to MOBILE on every call, whatever was chosen before.
            cmbPANRestrict.Text = "MOBILE"

        Catch ex As Exception
            displayException(ex, Me)
        End Try
    End Sub
#End Region

End Class
