' Sets up the KRA director grid on the KRA details control and then configures five lookup editors
' from tagged lookup data. For the director grid, it sets each column's caption, width, field
' binding, editor and alignment. It hides the reference columns unless a global parameter allows
' them. If the grid has no rows yet, it loads an empty, editable table that fixes the grid's
' column structure. Option Compare Text makes every string comparison here case-insensitive,
' including the grid-name Select Case and the parameter check.
Option Compare Text

Imports System.Linq
Imports DevExpress.XtraEditors.Mask
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.Utils
Imports DevExpress.XtraSplashScreen
Imports DevExpress.XtraGrid.Views.Grid
Imports WindowsApplication1.FrmLoginDs
Imports WindowsApplication1.FrmParameter1_New
Imports CCMService.Common
Imports CCMService.Common.BAL
Imports System.ComponentModel
Imports System.Data.OleDb
Imports CCMService.Authentication
Partial Public Class FrmClientMaster_New
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Column setup and data loading happen only when lcgrvwname is "grvwkradirector", in any
    ''' letter case; any other name still runs the lookup-editor setup that follows the Select Case.
    ''' </summary>
    Public Sub setkragrid(ByRef lcgrvwname As String)
        Try

            Dim lcTable As DataTable
            Dim sSQL As String = ""
            Dim lcfilter As String = ""
            Dim lcgrvw As DevExpress.XtraGrid.Views.Grid.GridView

            ' Matching is case-insensitive because of Option Compare Text, so "GRVWKRADIRECTOR"
            ' takes the same branch.
            Select Case lcgrvwname
                Case "grvwkradirector"

                    ' Each column named below must already exist in this view; a missing one makes
                    ' the next property access fail, and the rest of the method is skipped through
                    ' the Catch block.
                    lcgrvw = loUsrKRADetails.grvwkradirector

                    lcgrvw.Columns("kraname").Caption = "PAN Name"
                    lcgrvw.Columns("kraname").Width = 50
                    lcgrvw.Columns("kraname").ColumnEdit = repotxtkrapanname
                    lcgrvw.Columns("kraname").FieldName = "kraname"
                    lcgrvw.Columns("kradesignation").AppearanceCell.TextOptions.HAlignment = HorzAlignment.Default

                    lcgrvw.Columns("kradesignation").Caption = "Designation"
                    lcgrvw.Columns("kradesignation").Width = 50
                    lcgrvw.Columns("kradesignation").FieldName = "kradesignation"
                    lcgrvw.Columns("kradesignation").ColumnEdit = repotxtkradesignationcode
                    lcgrvw.Columns("kratype").AppearanceCell.TextOptions.HAlignment = HorzAlignment.Default


                    lcgrvw.Columns("kratype").Caption = "PAN Type"
                    lcgrvw.Columns("kratype").Width = 75
                    lcgrvw.Columns("kratype").FieldName = "kratype"
                    lcgrvw.Columns("kratype").ColumnEdit = repotxtkrataxcategory
                    lcgrvw.Columns("kratype").AppearanceCell.TextOptions.HAlignment = HorzAlignment.Default


                    lcgrvw.Columns("krauid").Caption = "KRA UID"
                    lcgrvw.Columns("krauid").Width = 100
                    lcgrvw.Columns("krauid").FieldName = "krauid"
                    lcgrvw.Columns("krauid").ColumnEdit = repotxtkrauid
                    lcgrvw.Columns("krauid").AppearanceCell.TextOptions.HAlignment = HorzAlignment.Default


                    lcgrvw.Columns("kraeid").FieldName = "kraeid"
                    lcgrvw.Columns("kraeid").Caption = "KRA EID"
                    lcgrvw.Columns("kraeid").Width = 100
                    lcgrvw.Columns("kraeid").FieldName = "kraeid"
                    lcgrvw.Columns("kraeid").ColumnEdit = repotxtkraeid
                    lcgrvw.Columns("kraeid").AppearanceCell.TextOptions.HAlignment = HorzAlignment.Default

                    lcgrvw.Columns("krapan").Caption = "KRA PAN"
                    lcgrvw.Columns("krapan").Width = 100
                    lcgrvw.Columns("krapan").ColumnEdit = repotxtkrapan
                    lcgrvw.Columns("krapan").FieldName = "krapan"
                    lcgrvw.Columns("krapan").AppearanceCell.TextOptions.HAlignment = HorzAlignment.Default

                    lcgrvw.Columns("refid").Caption = "Ref. Id"
                    lcgrvw.Columns("refid").Width = 100
                    lcgrvw.Columns("refid").FieldName = "refid"
                    lcgrvw.Columns("refid").ColumnEdit = repotxtkrarefid
                    lcgrvw.Columns("refid").AppearanceCell.TextOptions.HAlignment = HorzAlignment.Default

                    lcgrvw.Columns("refcode").Caption = "Ref. No."
                    lcgrvw.Columns("refcode").Width = 100
                    lcgrvw.Columns("refcode").FieldName = "refcode"
                    lcgrvw.Columns("refcode").ColumnEdit = repotxtkrarefcode
                    lcgrvw.Columns("refcode").AppearanceCell.TextOptions.HAlignment = HorzAlignment.Default

                    lcgrvw.Columns("refname").Caption = "Ref. name"
                    lcgrvw.Columns("refname").Width = 100
                    lcgrvw.Columns("refname").FieldName = "refname"
                    ' Unlike the other columns, refname uses an editor owned by the KRA details
                    ' control rather than one held on this form.
                    lcgrvw.Columns("refname").ColumnEdit = loUsrKRADetails.repotxtkraname
                    lcgrvw.Columns("refname").AppearanceCell.TextOptions.HAlignment = HorzAlignment.Default

                    lcgrvw.Columns("relation").Caption = "Relation"
                    lcgrvw.Columns("relation").Width = 75
                    lcgrvw.Columns("relation").FieldName = "relation"
                    lcgrvw.Columns("relation").ColumnEdit = repotxtkrarelation
                    lcgrvw.Columns("relation").AppearanceCell.TextOptions.HAlignment = HorzAlignment.Default

                    lcgrvw.Columns("introname").Caption = "Intro. Name"
                    lcgrvw.Columns("introname").Width = 75
                    lcgrvw.Columns("introname").FieldName = "introname"
                    lcgrvw.Columns("introname").ColumnEdit = repotxtkraintroname
                    lcgrvw.Columns("introname").AppearanceCell.TextOptions.HAlignment = HorzAlignment.Default

                    ' intropan and introcode only have their field binding set, so their caption,
                    ' width and editor stay as designed.
                    lcgrvw.Columns("intropan").FieldName = "intropan"

                    lcgrvw.Columns("introcode").FieldName = "introcode"

                    lcgrvw.Columns("kraaddress").Caption = "Address"
                    lcgrvw.Columns("kraaddress").Width = 75
                    lcgrvw.Columns("kraaddress").FieldName = "kraaddress"
                    lcgrvw.Columns("kraaddress").ColumnEdit = repotxtkraaddress

                    lcgrvw.Columns("kraadd1").Caption = "Address 1"
                    lcgrvw.Columns("kraadd1").Width = 75
                    lcgrvw.Columns("kraadd1").FieldName = "kraadd1"
                    lcgrvw.Columns("kraadd1").ColumnEdit = repotxtkraadd1

                    lcgrvw.Columns("kraadd2").Caption = "Address 2"
                    lcgrvw.Columns("kraadd2").Width = 75
                    lcgrvw.Columns("kraadd2").FieldName = "kraadd2"
                    lcgrvw.Columns("kraadd2").ColumnEdit = repotxtkraadd2

                    lcgrvw.Columns("kraadd3").Caption = "Address 3"
                    lcgrvw.Columns("kraadd3").Width = 75
                    lcgrvw.Columns("kraadd3").FieldName = "kraadd3"
                    lcgrvw.Columns("kraadd3").ColumnEdit = repotxtkraadd3

                    lcgrvw.Columns("kracity").Caption = "City"
                    lcgrvw.Columns("kracity").Width = 75
                    lcgrvw.Columns("kracity").FieldName = "kracity"
                    lcgrvw.Columns("kracity").ColumnEdit = repotxtkracity

                    lcgrvw.Columns("krapin").Caption = "PinCode"
                    lcgrvw.Columns("krapin").Width = 75
                    lcgrvw.Columns("krapin").FieldName = "krapin"
                    lcgrvw.Columns("krapin").ColumnEdit = repotxtkrapin

                    lcgrvw.Columns("krastate").Caption = "State"
                    lcgrvw.Columns("krastate").Width = 75
                    lcgrvw.Columns("krastate").FieldName = "krastate"
                    lcgrvw.Columns("krastate").ColumnEdit = repotxtkrastate

                    lcgrvw.Columns("kraotherstate").Caption = "Other State"
                    lcgrvw.Columns("kraotherstate").Width = 75
                    lcgrvw.Columns("kraotherstate").FieldName = "kraotherstate"
                    lcgrvw.Columns("kraotherstate").ColumnEdit = repotxtkraotherstate

                    lcgrvw.Columns("kracountry").Caption = "Country"
                    lcgrvw.Columns("kracountry").Width = 75
                    lcgrvw.Columns("kracountry").FieldName = "kracountry"
                    lcgrvw.Columns("kracountry").ColumnEdit = repotxtkracountry

                    ' drefplace stays bound so its value travels with the row, but the user never
                    ' sees it.
                    lcgrvw.Columns("drefplace").FieldName = "drefplace"
                    lcgrvw.Columns("drefplace").Visible = False


                    ' These four columns get only an editor; their captions, widths and bindings
                    ' come from the designer.
                    lcgrvw.Columns("designation").ColumnEdit = repotxtkradesignation

                    lcgrvw.Columns("EMailId").ColumnEdit = repotxtkraemailid

                    lcgrvw.Columns("Mobileno").ColumnEdit = repotxtkramobileno

                    lcgrvw.Columns("nameasperpan").ColumnEdit = repotxtkranameasperpan


                    lcgrvw.Columns("relid").Caption = "Rel. Id"
                    lcgrvw.Columns("relid").Width = 100
                    lcgrvw.Columns("relid").FieldName = "relid"
                    lcgrvw.Columns("relid").ColumnEdit = repotxtkraRelId
                    lcgrvw.Columns("relid").AppearanceCell.TextOptions.HAlignment = HorzAlignment.Default

                    ' When parameter 16 is anything but Y (y also counts, since the comparison
                    ' ignores case), the Rel. Id, Ref. Id and Ref. No. columns are hidden; they
                    ' stay bound either way.
                    If GblArrParameter(16) <> "Y" Then
                        lcgrvw.Columns("relid").Visible = False
                        lcgrvw.Columns("refid").Visible = False
                        lcgrvw.Columns("refcode").Visible = False
                    End If


                    ' Turning off auto width keeps the fixed widths set above instead of
                    ' stretching columns to fit, so a wide grid scrolls horizontally.
                    lcgrvw.OptionsView.ColumnAutoWidth = False


                    ' The table is loaded only for an empty grid, so calling this again after rows
                    ' were entered does not replace the user's data.
                    If lcgrvw.RowCount = 0 Then


                        sSQL = String.Empty

                        ' The condition 1=2 matches no row, so the query returns only the column
                        ' layout of KRADETAILSGRID as an empty table that the user fills in.
                        sSQL += vbCrLf + "SELECT refsrno,kraname,kratype,kralocation,krauid,kraeid,krapan,refcode,refid,refname,nameasperpan,dobincordate,relid,relation,introname"
                        sSQL += vbCrLf + ",intropan, introcode, introcode1, introcode2, introcode3,kradpname,kradpno,kradpcontact"
                        sSQL += vbCrLf + ",kraaddress,kracity,kracountry,krapin,krastate,drefplace,drefcontact,kraotherstate, designation"
                        sSQL += vbCrLf + ",EMailId ,Mobileno "
                        sSQL += vbCrLf + " FROM " + cnStockDb + "..KRADETAILSGRID WHERE 1=2"

                        lcgrvw.OptionsBehavior.Editable = True

                        ' When the append flag is 1, a random number is added as a trailing SQL
                        ' comment so each query text differs. The plain query is logged first,
                        ' then the whole text is encrypted before it is sent.
                        If CDbl(GblBAppendIvKey) = 1 Then
                            GblRandomNo = CStr(Rnd())
                            sSQL = sSQL + "--" + GblRandomNo
                            Logger.WriteLog(LogCategory.Debug, "Query : " + sSQL)
                            sSQL = CommonCryptoEngine.EncryptSql(sSQL, "<sql-encryption-key>")
                        End If

                        ' The same append flag, together with the connection string, key and first
                        ' IV element, is handed to the loader along with the possibly encrypted
                        ' query.
                        lcTable = ClsCommon.fnGetTableRecord(sSQL, strCnString, strDecKey, GblBytIVKey(0), lcfilter, GblBAppendIvKey)

                        If lcTable IsNot Nothing Then

                            ' A table with no columns leaves the grid unbound and skips filling
                            ' the family combo.
                            If lcTable.Columns.Count > 0 Then

                                ' The grid is bound to the table's default view first, and only
                                ' then is the family combo filled by fnRepoComboFmlyAddPeople.
                                loUsrKRADetails.grConkradirector.DataSource = lcTable.DefaultView
                                fnRepoComboFmlyAddPeople()

                            End If

                            lcTable.Dispose()

                        End If


                    End If

                    ' This runs on every call for this grid name, whether or not data was just
                    ' loaded.
                    VisitAllGridFields(loUsrKRADetails.grvwkradirector)
                    lcgrvw = Nothing


            End Select

            ' The lookup setup below runs for every grid name. Five tags are handled in order
            ' (accgroup, nomareaname, pantype, residencystatus, kradesignation), each displaying
            ' the Description field with empty display and value members.
            Dim lcgridlookup As String = "TagName = 'accgroup'"
            Dim lcgriddisplaymember As String = ""
            Dim dispmemfield As String = "Description"
            Dim valuememeber As String = ""

            SetRepoGridLookupEdit(lcgridlookup, lcgriddisplaymember, dispmemfield, valuememeber)


            lcgridlookup = "TagName = 'nomareaname'"
            lcgriddisplaymember = ""
            dispmemfield = "Description"
            valuememeber = ""

            SetRepoGridLookupEdit(lcgridlookup, lcgriddisplaymember, dispmemfield, valuememeber)

            lcgridlookup = "TagName = 'pantype'"
            lcgriddisplaymember = ""
            dispmemfield = "Description"
            valuememeber = ""

            SetRepoGridLookupEdit(lcgridlookup, lcgriddisplaymember, dispmemfield, valuememeber)

            lcgridlookup = "TagName = 'residencystatus'"
            lcgriddisplaymember = ""
            dispmemfield = "Description"
            valuememeber = ""

            SetRepoGridLookupEdit(lcgridlookup, lcgriddisplaymember, dispmemfield, valuememeber)

            lcgridlookup = "TagName = 'kradesignation'"
            lcgriddisplaymember = ""
            dispmemfield = "Description"
            valuememeber = ""

            SetRepoGridLookupEdit(lcgridlookup, lcgriddisplaymember, dispmemfield, valuememeber)
            ' After the kradesignation lookup is set up, that column is made read-only. This line
            ' reaches the director grid directly even when a different grid name was passed.
            loUsrKRADetails.grvwkradirector.Columns("kradesignation").OptionsColumn.AllowEdit = False


        Catch ex As Exception

            ' Any failure in column setup, the query or the lookups ends up here, and every step
            ' after the failing one is skipped.
            OnException(ex, Nothing)

        End Try

    End Sub


End Class
