' Configures the grVwkradirector grid view's columns and fills it with KRA detail rows, then
' prepares shared lookup editors. When setkragrid is given that view's name, it sets each column's
' caption, width, bound field, repository editor and alignment. If the view is still empty, it
' builds a query through CCKRADetails.getkradetails, runs it with CCVS.GetDStr, binds the result
' to grConkradirector and then applies per-cell editors. Option Compare Text makes the string
' comparisons below case-insensitive, including the Select Case match and the MainInp(16) test.
Option Compare Text

Imports CCMBLL
Imports DevExpress.Utils
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraGrid.Views.Grid
Imports CCMService.Entity


Partial Public Class FrmKRADetails
    Inherits DevExpress.XtraEditors.XtraForm

 ''' <summary>
 ''' Only the name "grVwkradirector" gets column setup and data loading; the lookup editors and the
 ''' read-only bucket column are set up for any name. Any exception is passed to CatchException,
 ''' which skips every step after the one that failed.
 ''' </summary>
 Public Sub setkragrid(ByRef lcgrvwname As String)
        Try
            Dim dt As DataTable
            Dim str As String
            Dim errSt As String
            str = ""
            errSt = ""
            ' The name is copied to a local and the parameter is never assigned, so the caller's
            ' variable is unchanged even though it is passed ByRef.
            Dim lcgrvwnam = lcgrvwname

            ' Because text comparison is on, "grvwkradirector" in any letter case also matches;
            ' other names fall through to the steps after End Select.
            Select Case lcgrvwnam
                Case "grVwkradirector"
                    ' Every line below looks a column up by name, so each column must already
                    ' exist in the view; a missing one raises an exception and ends the method in
                    ' Catch.
                    Dim dr = Me.grVwkradirector
                    '*************************** Grid for Search Existing KRA****************'
                    dr.Columns("kradetletr").Caption = "SNo."
                    dr.Columns("kradetletr").Width = 50
                    dr.Columns("kradetletr").ColumnEdit = RepoChkKraApp
                    dr.Columns("kradetletr").FieldName = "kradetletr"
                    dr.Columns("KRATABlankSelect").AppearanceCell.TextOptions.HAlignment = HorzAlignment.Default

                    dr.Columns("KRATABlankSelect").Caption = "Bucket"
                    dr.Columns("KRATABlankSelect").Width = 50
                    dr.Columns("KRATABlankSelect").FieldName = "KRATABlankSelect"
                    dr.Columns("KRATABlankSelect").ColumnEdit = RepoChkKraGrpId
                    dr.Columns("KraFinYear").AppearanceCell.TextOptions.HAlignment = HorzAlignment.Default

                    dr.Columns("KraFinYear").Caption = "Year"
                    dr.Columns("KraFinYear").Width = 75
                    dr.Columns("KraFinYear").FieldName = "KraFinYear"
                    dr.Columns("KraFinYear").ColumnEdit = RepoCboKraFinyr
                    dr.Columns("KraFinYear").AppearanceCell.TextOptions.HAlignment = HorzAlignment.Default

                    dr.Columns("kratyptxtbhx").Caption = "KRA Type"
                    dr.Columns("kratyptxtbhx").Width = 100
                    dr.Columns("kratyptxtbhx").FieldName = "kratyptxtbhx"
                    dr.Columns("kratyptxtbhx").ColumnEdit = RepotxtDes
                    dr.Columns("kratyptxtbhx").AppearanceCell.TextOptions.HAlignment = HorzAlignment.Default

                    dr.Columns("kraseqtxtbhx").FieldName = "kraseqtxtbhx"
                    dr.Columns("kraseqtxtbhx").Caption = "Seq. No."
                    dr.Columns("kraseqtxtbhx").Width = 100
                    dr.Columns("kraseqtxtbhx").FieldName = "kraseqtxtbhx"
                    dr.Columns("kraseqtxtbhx").ColumnEdit = repotxtkraeid
                    dr.Columns("kraseqtxtbhx").AppearanceCell.TextOptions.HAlignment = HorzAlignment.Default

                    dr.Columns("krastatustxtbhx").Caption = "Status"
                    dr.Columns("krastatustxtbhx").Width = 100
                    dr.Columns("krastatustxtbhx").ColumnEdit = Repocbokrastatusid
                    dr.Columns("krastatustxtbhx").FieldName = "krastatustxtbhx"
                    dr.Columns("krastatustxtbhx").AppearanceCell.TextOptions.HAlignment = HorzAlignment.Default

                    dr.Columns("krayeartxtbhx").Caption = "KRA Year"
                    dr.Columns("krayeartxtbhx").Width = 100
                    dr.Columns("krayeartxtbhx").FieldName = "krayeartxtbhx"
                    dr.Columns("krayeartxtbhx").ColumnEdit = RepotxtKraYear
                    dr.Columns("krayeartxtbhx").AppearanceCell.TextOptions.HAlignment = HorzAlignment.Default

                    dr.Columns("krawriteuptxtbhx").Caption = "Write Up"
                    dr.Columns("krawriteuptxtbhx").Width = 75
                    dr.Columns("krawriteuptxtbhx").FieldName = "krawriteuptxtbhx"
                    dr.Columns("krawriteuptxtbhx").ColumnEdit = Repokraso_statusuptxt
                    dr.Columns("krawriteuptxtbhx").AppearanceCell.TextOptions.HAlignment = HorzAlignment.Default

                    dr.Columns("kraucpeftxtbhx").Caption = "URL"
                    dr.Columns("kraucpeftxtbhx").Width = 75
                    dr.Columns("kraucpeftxtbhx").FieldName = "kraucpeftxtbhx"
                    dr.Columns("kraucpeftxtbhx").ColumnEdit = RepotxtKraurl
                    dr.Columns("kraucpeftxtbhx").AppearanceCell.TextOptions.HAlignment = HorzAlignment.Default

                    ' Only the bound field is set here; caption, width and editor for this column
                    ' come from elsewhere.
                    dr.Columns("kraestoptxtbhx").FieldName = "kraestoptxtbhx"

                    ' This column's caption, width and editor are set further down, in the Add
                    ' Less Part marks section.
                    dr.Columns("kraaddoiftxtbhx").FieldName = "kraaddoiftxtbhx"

                    dr.Columns("krapartoiftxtbhx").Caption = "Part."
                    dr.Columns("krapartoiftxtbhx").Width = 75
                    dr.Columns("krapartoiftxtbhx").FieldName = "krapartoiftxtbhx"
                    dr.Columns("krapartoiftxtbhx").ColumnEdit = Repokrapartoiftxtbhx
                    dr.Columns("krapartdsgntxtbhx").Caption = "Designation"
                    dr.Columns("krapartdsgntxtbhx").Width = 75
                    dr.Columns("krapartdsgntxtbhx").FieldName = "krapartdsgntxtbhx"
                    dr.Columns("krapartdsgntxtbhx").ColumnEdit = Repodsgntxtbhx


                    dr.Columns("kramarkstxtbhx").Caption = "Remarks"
                    dr.Columns("kramarkstxtbhx").Width = 75
                    dr.Columns("kramarkstxtbhx").FieldName = "kramarkstxtbhx"
                    dr.Columns("kramarkstxtbhx").ColumnEdit = Repokramarkstxtbhx

                    '***************** Performance Obervations Columns *************'

                    dr.Columns("krauscdatetxtbhx").Caption = "Data"
                    dr.Columns("krauscdatetxtbhx").Width = 75
                    dr.Columns("krauscdatetxtbhx").FieldName = "krauscdatetxtbhx"
                    dr.Columns("krauscdatetxtbhx").ColumnEdit = Repokraaudite


                    dr.Columns("kraunisattxtbhx").Caption = "Sat."
                    dr.Columns("kraunisattxtbhx").Width = 75
                    dr.Columns("kraunisattxtbhx").FieldName = "kraunisattxtbhx"
                    dr.Columns("kraunisattxtbhx").ColumnEdit = Repotxtkraunisat
                    dr.Columns("kragrdreviewtxtbhx").Caption = "Review"
                    dr.Columns("kragrdreviewtxtbhx").Width = 75
                    dr.Columns("kragrdreviewtxtbhx").FieldName = "kragrdreviewtxtbhx"
                    dr.Columns("kragrdreviewtxtbhx").ColumnEdit = Repotxtkragrdreview


                    '******************* Add Less Part marks Column ***********'

                    dr.Columns("kraaddoiftxtbhx").Caption = "Add. Less Part. Marks"
                    dr.Columns("kraaddoiftxtbhx").Width = 75
                    dr.Columns("kraaddoiftxtbhx").FieldName = "kraaddoiftxtbhx"
                    dr.Columns("kraaddoiftxtbhx").ColumnEdit = Repotxtkraaddminusparto


                    dr.Columns("kraself_remarktxtbhx").Caption = "Remarks"
                    dr.Columns("kraself_remarktxtbhx").Width = 75
                    dr.Columns("kraself_remarktxtbhx").FieldName = "kraself_remarktxtbhx"
                    dr.Columns("kraself_remarktxtbhx").ColumnEdit = Repotxtkraself_remark

                    dr.Columns("kracolumn20").Caption = "Column 20"
                    dr.Columns("kracolumn20").Width = 75
                    dr.Columns("kracolumn20").FieldName = "kracolumn20"
                    dr.Columns("kracolumn20").ColumnEdit = RepotxtKraColumn20

                    dr.Columns("kracolumn21").FieldName = "kracolumn21"
                    ' The column stays bound to kracolumn21 but is hidden from the user.
                    dr.Columns("kracolumn21").Visible = False
                    ' Only the editor is replaced for these columns, so their caption and width
                    ' stay as they were.
                    dr.Columns("kracolumn22").ColumnEdit = repotxtkradesignation
                    dr.Columns("kracolumn23").ColumnEdit = repotxtkraemailid
                    dr.Columns("kracolumn24").ColumnEdit = repotxtkramobileno

                    dr.Columns("kraempid").ColumnEdit = repotxtkranameasperpan
                    dr.Columns("krafigures").Caption = "Index Value"
                    dr.Columns("krafigures").Width = 100
                    dr.Columns("krafigures").FieldName = "krafigures"
                    dr.Columns("krafigures").ColumnEdit = repotxtkraRelId
                    dr.Columns("krafigures").AppearanceCell.TextOptions.HAlignment = HorzAlignment.Default

                    ' Index Value is shown only when the sixteenth MainInp entry equals this text,
                    ' compared without regard to case; for any other value the column is hidden.
                    If MainInp(16) <> "IJREAPI:SS" Then
                        dr.Columns("krafigures").Visible = False
                    End If

                    ' With auto width off, the fixed widths set above are kept instead of being
                    ' stretched to fill the view.
                    dr.OptionsView.ColumnAutoWidth = False

                    ' Data is loaded only when the view has no rows, so calling this again does
                    ' not re-query or replace rows already bound.
                    If dr.RowCount = 0 Then
                        ' Passes the company id, the selector 13, eight empty strings and the year
                        ' id; the returned string is the query GetDStr runs next.
                        str = CCKRADetails.getkradetails(MainCompanyId, 13, "", "", "", "", "", "", "", "", MainYearId)
                        ' The view is made editable before the query runs, so it is editable even
                        ' if no rows come back.
                        dr.OptionsBehavior.Editable = True
                        ' Runs the query over the first entry of MainConnList with the main user
                        ' and password; errSt is passed along with it.
                        dt = CCVS.GetDStr(str, MainConnUser, MainConnPass, MainConnList(0), errSt, MainYearId)
                        ' A null table or a table with no rows leaves the grid unbound, and the
                        ' per-cell editor setup below is skipped.
                        If dt IsNot Nothing Then
                            If dt.Rows.Count > 0 Then
                                ' The table's DefaultView is bound, so sorting or filtering
                                ' applied through that view carries over to the grid.
                                grConkradirector.DataSource = dt.DefaultView
                                ' Called only after binding so that the per-cell editors are
                                ' applied to rows that now exist.
                                grVwkradirector_CustomRowCellEdit()
                            End If  'End Cnt 0'
                        End If
                    End If
                    ' WriteErr runs on every pass through this case, whether or not data was
                    ' loaded.
                    WriteErr(grVwkradirector)
                    ' Clears only the local alias; the view itself is untouched.
                    dr = Nothing
            End Select
            ' These five lookup editors are set up with the same empty second argument and
            ' "KraName" field, for every grid name passed in.
            SetRepoGridLookupEdit("cbo_kraname", "", "KraName")
            SetRepoGridLookupEdit("AllKraName", "", "KraName")
            SetRepoGridLookupEdit("cbo_Notkraname", "", "KraName")
            SetRepoGridLookupEdit("cbo_dsgnnotkraname", "", "KraName")
            SetRepoGridLookupEdit("cbo_dsgnmaasterkraname", "", "KraName")


            ' Runs after the Select for any name, so the bucket column stays read-only even though
            ' the view was made editable above.
            Me.grVwkradirector.Columns("KRATABlankSelect").OptionsColumn.AllowEdit = False
        Catch Kj As Exception
            ' The exception goes to CatchException with Nothing as the second argument, so the
            ' caller sees no exception.
            CatchException(Kj, Nothing)
        End Try
    End Sub
End Class
