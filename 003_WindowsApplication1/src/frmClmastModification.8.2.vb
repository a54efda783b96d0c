' Sets up the KRA director grid on the lousrOtherDetails2 control. Each column gets a caption,
' width, bound field, cell alignment and repository editor. When the view has no rows, it is
' seeded with ten placeholder rows built by a UNION ALL query over DUAL, and setlookupkra is then
' called on the seeded data. After that, DisableGridFeatures is applied, five named repository
' lookup editors are reset through SetRepoGridLookupEdit, and the serial column is locked against
' editing. Option Compare Text makes string comparisons in this file case-insensitive, including
' the Select Case on the view name, and one Try wraps every step, so any exception skips whatever
' follows it.
Option Compare Text
Imports System.Drawing.Printing
Imports DevExpress.Utils
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraExport
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraReports.UI
Imports DevExpress.XtraSpreadsheet
Imports DevExpress.XtraTreeList.Nodes
Imports System.Data.OleDb
Imports CCMService.Entity
Imports CCMService.EntityFault
Imports CCMService.Authentication
Imports CCMService.Common
Imports eSignLib
Imports LdSchil
Imports System.ServiceModel
Imports DevExpress.Spreadsheet
Imports DevExpress.Utils.Menu
Imports DevExpress.XtraSpreadsheet.Commands
Imports DevExpress.XtraSpreadsheet.Menu
Imports DevExpress.XtraEditors.Repository

Imports System.Security.Cryptography.X509Certificates
Imports Microsoft.Win32
Imports System.Security.Cryptography
Imports System.Security.Cryptography.Xml
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.Xpo
Imports DevExpress.Data.Filtering
Imports DevExpress.XtraNavBar
Imports System.Data.SqlClient
Imports DevExpress.XtraGrid
Imports DevExpress.XtraVerticalGrid
Imports DevExpress.XtraRichEdit
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraPreviewDesignerHelper
Partial Public Class frmClmastModification
    Inherits XtraForm

    ''' <summary>
    ''' lcgrvwname picks the grid to configure and is only read, never assigned, despite being
    ''' ByRef. Only "KRADIRECTOR" is handled. Any other value skips the column setup and seeding,
    ''' but the repository resets and the NTRANSACTION lock after the Select still run against the
    ''' director view.
    ''' </summary>
    Sub setkragrid(ByRef lcgrvwname As String)

        Try
            ' lcstr accumulates the seed SQL text. lcerror starts empty and is handed to the
            ' loader alongside the query.
            Dim lcstr, lcerror As String

            lcstr = ""
            lcerror = ""

            ' Because of Option Compare Text, "kradirector" or any other casing of the name
            ' matches this case too.
            Select Case lcgrvwname
                Case "KRADIRECTOR"

                    ' Column setup runs before any data is bound in the empty-view case, so these
                    ' columns must already exist on the view. Each is looked up by its field name,
                    ' and the FieldName assignments restate that same binding.
                    With lousrOtherDetails2.grvwkradirector
                        ' NHOLDER and NTRANSACTION both use lookup repository editors.
                        ' NTRANSACTION is made read-only at the end of the method, so the serials
                        ' seeded below cannot be changed in the grid.
                        .Columns("NHOLDER").Caption = "Hold."
                        .Columns("NHOLDER").Width = 50
                        .Columns("NHOLDER").ColumnEdit = repolekraholder
                        .Columns("NHOLDER").FieldName = "NHOLDER"

                        ' Near alignment keeps the serial number left-aligned, the same as the
                        ' text columns beside it.
                        .Columns("NTRANSACTION").AppearanceCell.TextOptions.HAlignment = HorzAlignment.Near
                        .Columns("NTRANSACTION").Caption = "Sr."
                        .Columns("NTRANSACTION").Width = 50
                        .Columns("NTRANSACTION").FieldName = "NTRANSACTION"
                        .Columns("NTRANSACTION").ColumnEdit = repolekratrans

                        ' Every seeded placeholder row gets '01' in this column.
                        .Columns("CUPDATECODE").AppearanceCell.TextOptions.HAlignment = HorzAlignment.Near
                        .Columns("CUPDATECODE").Caption = "Update"
                        .Columns("CUPDATECODE").Width = 75
                        .Columns("CUPDATECODE").FieldName = "CUPDATECODE"
                        .Columns("CUPDATECODE").ColumnEdit = repotxtkraupdatecode
                        .Columns("CUPDATECODE").AppearanceCell.TextOptions.HAlignment = HorzAlignment.Near

                        ' UID/DIN and the EID number each have their own text repository editor
                        ' and left-aligned cells.
                        .Columns("CDINUID").Caption = "UID/DIN"
                        .Columns("CDINUID").Width = 100
                        .Columns("CDINUID").FieldName = "CDINUID"
                        .Columns("CDINUID").ColumnEdit = repotxtkrauid

                        .Columns("CDINUID").AppearanceCell.TextOptions.HAlignment = HorzAlignment.Near

                        .Columns("CEIDNUMBER").FieldName = "CEIDNUMBER"
                        .Columns("CEIDNUMBER").Width = 100
                        .Columns("CEIDNUMBER").FieldName = "CEIDNUMBER"
                        .Columns("CEIDNUMBER").ColumnEdit = repotxtkraeid
                        .Columns("CEIDNUMBER").AppearanceCell.TextOptions.HAlignment = HorzAlignment.Near


                        ' The additional PAN and name columns are plain text editors with equal
                        ' 100-pixel widths.
                        .Columns("CADDITIONALPAN").Caption = "PAN Number"
                        .Columns("CADDITIONALPAN").Width = 100
                        .Columns("CADDITIONALPAN").ColumnEdit = repotxtkrapan
                        .Columns("CADDITIONALPAN").FieldName = "CADDITIONALPAN"
                        .Columns("CADDITIONALPAN").AppearanceCell.TextOptions.HAlignment = HorzAlignment.Near

                        .Columns("CADDITIONALNAME").Caption = "Name"
                        .Columns("CADDITIONALNAME").Width = 100
                        .Columns("CADDITIONALNAME").FieldName = "CADDITIONALNAME"
                        .Columns("CADDITIONALNAME").ColumnEdit = repotxtkraname
                        .Columns("CADDITIONALNAME").AppearanceCell.TextOptions.HAlignment = HorzAlignment.Near

                        ' Relationship and political status show description columns through
                        ' lookup editors. The matching code columns, CRELATIONSHIPCODE and
                        ' CPEPSTATUSCODE, are bound just below with no caption or editor, so each
                        ' row carries both the description and its code.
                        .Columns("CRELATIONSHIPDESC").Caption = "Relation"
                        .Columns("CRELATIONSHIPDESC").Width = 75
                        .Columns("CRELATIONSHIPDESC").FieldName = "CRELATIONSHIPDESC"
                        .Columns("CRELATIONSHIPDESC").ColumnEdit = repolekrareln
                        .Columns("CRELATIONSHIPDESC").AppearanceCell.TextOptions.HAlignment = HorzAlignment.Near

                        .Columns("CPEPSTATUSDESC").Caption = "Political Status"
                        .Columns("CPEPSTATUSDESC").Width = 75
                        .Columns("CPEPSTATUSDESC").FieldName = "CPEPSTATUSDESC"
                        .Columns("CPEPSTATUSDESC").ColumnEdit = repolekrapepstatus
                        .Columns("CPEPSTATUSDESC").AppearanceCell.TextOptions.HAlignment = HorzAlignment.Near


                        ' These two lines only restate the field binding of the code columns;
                        ' their captions, widths and visibility stay as already set on the view.
                        .Columns("CRELATIONSHIPCODE").FieldName = "CRELATIONSHIPCODE"
                        .Columns("CPEPSTATUSCODE").FieldName = "CPEPSTATUSCODE"

                        ' The address proof description uses a lookup editor. The address, city
                        ' and pin columns that follow each use a dedicated text editor at a fixed
                        ' width of 75.
                        .Columns("CADDRESSPROOFDESC").Caption = "ID Proof"
                        .Columns("CADDRESSPROOFDESC").Width = 75
                        .Columns("CADDRESSPROOFDESC").FieldName = "CADDRESSPROOFDESC"
                        .Columns("CADDRESSPROOFDESC").ColumnEdit = repolekraaddrproof


                        .Columns("CADDRESS1").Caption = "Address1"
                        .Columns("CADDRESS1").Width = 75
                        .Columns("CADDRESS1").FieldName = "CADDRESS1"
                        .Columns("CADDRESS1").ColumnEdit = repotxtkraadd1

                        .Columns("CADDRESS2").Caption = "Address2"
                        .Columns("CADDRESS2").Width = 75
                        .Columns("CADDRESS2").FieldName = "CADDRESS2"
                        .Columns("CADDRESS2").ColumnEdit = repotxtkraadd2

                        .Columns("CADDRESS3").Caption = "Address3"
                        .Columns("CADDRESS3").Width = 75
                        .Columns("CADDRESS3").FieldName = "CADDRESS3"
                        .Columns("CADDRESS3").ColumnEdit = repotxtkraadd3

                        .Columns("CCITY").Caption = "City"
                        .Columns("CCITY").Width = 75
                        .Columns("CCITY").FieldName = "CCITY"
                        .Columns("CCITY").ColumnEdit = repotxtkracity

                        .Columns("CPIN").Caption = "Pincode"
                        .Columns("CPIN").Width = 75
                        .Columns("CPIN").FieldName = "CPIN"
                        .Columns("CPIN").ColumnEdit = repotxtkrapin

                        ' State and country are lookups, while COTHERSTATE is free text for
                        ' entries outside the state list.
                        .Columns("CSTATE").Caption = "State"
                        .Columns("CSTATE").Width = 75
                        .Columns("CSTATE").FieldName = "CSTATE"
                        .Columns("CSTATE").ColumnEdit = repolekrastate

                        .Columns("COTHERSTATE").Caption = "Other State"
                        .Columns("COTHERSTATE").Width = 75
                        .Columns("COTHERSTATE").FieldName = "COTHERSTATE"
                        .Columns("COTHERSTATE").ColumnEdit = repotxtkraotherstate

                        .Columns("CCOUNTRY").Caption = "Country"
                        .Columns("CCOUNTRY").Width = 75
                        .Columns("CCOUNTRY").FieldName = "CCOUNTRY"
                        .Columns("CCOUNTRY").ColumnEdit = repolekracountry

                        ' CSTATECODE stays bound to the rows but is hidden from the user.
                        .Columns("CSTATECODE").FieldName = "CSTATECODE"
                        .Columns("CSTATECODE").Visible = False

                        ' These four columns only receive an editor; their caption, width and
                        ' binding are left as already defined on the view.
                        .Columns("CDESIGNATION").ColumnEdit = repotxtkradesignation
                        .Columns("CEMAILID").ColumnEdit = repotxtkraemailid
                        .Columns("CMOBILE").ColumnEdit = repotxtkramobileno
                        .Columns("CNAMEASPERPAN").ColumnEdit = repotxtkranameasperpan


                        ' CRELID is fully configured but then hidden, so its value travels with
                        ' each row without being displayed.
                        .Columns("CRELID").Caption = "REL ID"
                        .Columns("CRELID").Width = 100
                        .Columns("CRELID").FieldName = "CRELID"
                        .Columns("CRELID").ColumnEdit = repotxtkraRelId
                        .Columns("CRELID").AppearanceCell.TextOptions.HAlignment = HorzAlignment.Near
                        .Columns("CRELID").Visible = False

                        ' With auto width off, the fixed widths above are honoured and the grid
                        ' scrolls horizontally instead of shrinking columns to fit the control.
                        .OptionsView.ColumnAutoWidth = False

                        ' Seeding happens only when the view is empty. Existing rows are kept as
                        ' they are, and in that case setlookupkra is not called from this method.
                        If .RowCount = 0 Then

                            lcstr = ""

                            ' Each SELECT ... FROM DUAL yields exactly one row, and the UNION ALL
                            ' chain produces ten: holder 1, NTRANSACTION 1 through 10, update code
                            ' '01' and placeholder text. COTHERRELATION, CGENDER, CMARITIALSTATUS
                            ' and CRESIDENTIALSTATUS are not configured above but are still
                            ' present in every row.
                            lcstr = lcstr & "SELECT 1 AS ""NHOLDER"", 1 as ""NTRANSACTION"",'01' as ""CUPDATECODE"",' ' AS ""CDINUID"",' ' as ""CEIDNUMBER"" ,' ' as ""CADDITIONALPAN"",' ' as ""CADDITIONALNAME"", ' ' as ""CRELATIONSHIPDESC"", ' ' as ""CPEPSTATUSDESC"", '' as ""CRELATIONSHIPCODE"","
                            lcstr = lcstr & " '' as ""CPEPSTATUSCODE"", ' '  as ""CADDRESSPROOFDESC"",' '  as ""CADDRESS1"",' '  as ""CADDRESS2"",' '  as ""CADDRESS3"",' '  as ""CCITY"", ' '  as ""CPIN"",' '  as ""CSTATE"", ' '  as ""COTHERSTATE"",' '  as ""CCOUNTRY"",'' AS ""CSTATECODE"",'' as  ""COTHERRELATION"","
                            lcstr = lcstr & " ' ' as CDESIGNATION ,' ' as CEMAILID ,' ' as CMOBILE ,' ' as CGENDER ,' ' as CMARITIALSTATUS,' ' as CRESIDENTIALSTATUS,' ' as CNAMEASPERPAN , ' ' as CRELID from DUAL "

                            ' Every branch must list the same columns in the same order for UNION
                            ' ALL to succeed. Only the NTRANSACTION literal differs between
                            ' branches; this one gives serial 2.
                            lcstr = lcstr & "union all SELECT 1 AS ""NHOLDER"", 2 as ""NTRANSACTION"",'01' as ""CUPDATECODE"",' ' AS ""CDINUID"",' ' as ""CEIDNUMBER"",' ' as ""CADDITIONALPAN"",' ' as ""CADDITIONALNAME"", ' ' as ""CRELATIONSHIPDESC"", ' ' as ""CPEPSTATUSDESC"", '' as ""CRELATIONSHIPCODE"","
                            lcstr = lcstr & " '' as ""CPEPSTATUSCODE"", ' '  as ""CADDRESSPROOFDESC"",' '  as ""CADDRESS1"",' '  as ""CADDRESS2"",' '  as ""CADDRESS3"",' '  as ""CCITY"", ' '  as ""CPIN"",' '  as ""CSTATE"", ' '  as ""COTHERSTATE"",' '  as ""CCOUNTRY"",'' AS ""CSTATECODE"",'' as  ""COTHERRELATION"","
                            lcstr = lcstr & " ' ' as CDESIGNATION ,' ' as CEMAILID ,' ' as CMOBILE ,' ' as CGENDER ,' ' as CMARITIALSTATUS,' ' as CRESIDENTIALSTATUS,' ' as CNAMEASPERPAN , ' ' as CRELID from DUAL "

                            lcstr = lcstr & "union all SELECT 1 AS ""NHOLDER"", 3 as ""NTRANSACTION"",'01' as ""CUPDATECODE"",' ' AS ""CDINUID"",' ' as ""CEIDNUMBER"",' ' as ""CADDITIONALPAN"",' ' as ""CADDITIONALNAME"", ' ' as ""CRELATIONSHIPDESC"", ' ' as ""CPEPSTATUSDESC"", '' as ""CRELATIONSHIPCODE"", "
                            lcstr = lcstr & " '' as ""CPEPSTATUSCODE"", ' '  as ""CADDRESSPROOFDESC"",' '  as ""CADDRESS1"",' '  as ""CADDRESS2"",' '  as ""CADDRESS3"",' '  as ""CCITY"", ' '  as ""CPIN"",' '  as ""CSTATE"", ' '  as ""COTHERSTATE"",' '  as ""CCOUNTRY"",'' AS ""CSTATECODE"",'' as  ""COTHERRELATION"","
                            lcstr = lcstr & " ' ' as CDESIGNATION ,' ' as CEMAILID ,' ' as CMOBILE ,' ' as CGENDER ,' ' as CMARITIALSTATUS,' ' as CRESIDENTIALSTATUS,' ' as CNAMEASPERPAN , ' ' as CRELID from DUAL "

                            lcstr = lcstr & "union all SELECT 1 AS ""NHOLDER"", 4 as ""NTRANSACTION"",'01' as ""CUPDATECODE"",' ' AS ""CDINUID"",' ' as ""CEIDNUMBER"" ,' ' as ""CADDITIONALPAN"",' ' as ""CADDITIONALNAME"", ' ' as ""CRELATIONSHIPDESC"", ' ' as ""CPEPSTATUSDESC"", '' as ""CRELATIONSHIPCODE"","
                            lcstr = lcstr & " '' as ""CPEPSTATUSCODE"", ' '  as ""CADDRESSPROOFDESC"",' '  as ""CADDRESS1"",' '  as ""CADDRESS2"",' '  as ""CADDRESS3"",' '  as ""CCITY"", ' '  as ""CPIN"",' '  as ""CSTATE"", ' '  as ""COTHERSTATE"",' '  as ""CCOUNTRY"",'' AS ""CSTATECODE"",'' as  ""COTHERRELATION"","
                            lcstr = lcstr & " ' ' as CDESIGNATION ,' ' as CEMAILID ,' ' as CMOBILE ,' ' as CGENDER ,' ' as CMARITIALSTATUS,' ' as CRESIDENTIALSTATUS,' ' as CNAMEASPERPAN , ' ' as CRELID from DUAL "

                            lcstr = lcstr & "union all SELECT 1 AS ""NHOLDER"", 5 as ""NTRANSACTION"",'01' as ""CUPDATECODE"",' ' AS ""CDINUID"",' ' as ""CEIDNUMBER"",' ' as ""CADDITIONALPAN"",' ' as ""CADDITIONALNAME"", ' ' as ""CRELATIONSHIPDESC"", ' ' as ""CPEPSTATUSDESC"", '' as ""CRELATIONSHIPCODE"","
                            lcstr = lcstr & " '' as ""CPEPSTATUSCODE"", ' '  as ""CADDRESSPROOFDESC"",' '  as ""CADDRESS1"",' '  as ""CADDRESS2"",' '  as ""CADDRESS3"",' '  as ""CCITY"", ' '  as ""CPIN"",' '  as ""CSTATE"", ' '  as ""COTHERSTATE"",' '  as ""CCOUNTRY"",'' AS ""CSTATECODE"",'' as  ""COTHERRELATION"","
                            lcstr = lcstr & " ' ' as CDESIGNATION ,' ' as CEMAILID ,' ' as CMOBILE ,' ' as CGENDER ,' ' as CMARITIALSTATUS,' ' as CRESIDENTIALSTATUS,' ' as CNAMEASPERPAN , ' ' as CRELID from DUAL "

                            lcstr = lcstr & "union all SELECT 1 AS ""NHOLDER"", 6 as ""NTRANSACTION"",'01' as ""CUPDATECODE"",' ' AS ""CDINUID"",' ' as ""CEIDNUMBER"",' ' as ""CADDITIONALPAN"",' ' as ""CADDITIONALNAME"", ' ' as ""CRELATIONSHIPDESC"", ' ' as ""CPEPSTATUSDESC"", '' as ""CRELATIONSHIPCODE"", "
                            lcstr = lcstr & " '' as ""CPEPSTATUSCODE"", ' '  as ""CADDRESSPROOFDESC"",' '  as ""CADDRESS1"",' '  as ""CADDRESS2"",' '  as ""CADDRESS3"",' '  as ""CCITY"", ' '  as ""CPIN"",' '  as ""CSTATE"", ' '  as ""COTHERSTATE"",' '  as ""CCOUNTRY"",'' AS ""CSTATECODE"",'' as  ""COTHERRELATION"","
                            lcstr = lcstr & " ' ' as CDESIGNATION ,' ' as CEMAILID ,' ' as CMOBILE ,' ' as CGENDER ,' ' as CMARITIALSTATUS,' ' as CRESIDENTIALSTATUS,' ' as CNAMEASPERPAN , ' ' as CRELID from DUAL "

                            lcstr = lcstr & "union all SELECT 1 AS ""NHOLDER"", 7 as ""NTRANSACTION"",'01' as ""CUPDATECODE"",' ' AS ""CDINUID"",' ' as ""CEIDNUMBER"" ,' ' as ""CADDITIONALPAN"",' ' as ""CADDITIONALNAME"", ' ' as ""CRELATIONSHIPDESC"", ' ' as ""CPEPSTATUSDESC"", '' as ""CRELATIONSHIPCODE"","
                            lcstr = lcstr & " '' as ""CPEPSTATUSCODE"", ' '  as ""CADDRESSPROOFDESC"",' '  as ""CADDRESS1"",' '  as ""CADDRESS2"",' '  as ""CADDRESS3"",' '  as ""CCITY"", ' '  as ""CPIN"",' '  as ""CSTATE"", ' '  as ""COTHERSTATE"",' '  as ""CCOUNTRY"",'' AS ""CSTATECODE"",'' as  ""COTHERRELATION"","
                            lcstr = lcstr & " ' ' as CDESIGNATION ,' ' as CEMAILID ,' ' as CMOBILE ,' ' as CGENDER ,' ' as CMARITIALSTATUS,' ' as CRESIDENTIALSTATUS,' ' as CNAMEASPERPAN , ' ' as CRELID from DUAL "

                            lcstr = lcstr & "union all SELECT 1 AS ""NHOLDER"", 8 as ""NTRANSACTION"",'01' as ""CUPDATECODE"",' ' AS ""CDINUID"",' ' as ""CEIDNUMBER"",' ' as ""CADDITIONALPAN"",' ' as ""CADDITIONALNAME"", ' ' as ""CRELATIONSHIPDESC"", ' ' as ""CPEPSTATUSDESC"", '' as ""CRELATIONSHIPCODE"","
                            lcstr = lcstr & " '' as ""CPEPSTATUSCODE"", ' '  as ""CADDRESSPROOFDESC"",' '  as ""CADDRESS1"",' '  as ""CADDRESS2"",' '  as ""CADDRESS3"",' '  as ""CCITY"", ' '  as ""CPIN"",' '  as ""CSTATE"", ' '  as ""COTHERSTATE"",' '  as ""CCOUNTRY"",'' AS ""CSTATECODE"",'' as  ""COTHERRELATION"","
                            lcstr = lcstr & " ' ' as CDESIGNATION ,' ' as CEMAILID ,' ' as CMOBILE ,' ' as CGENDER ,' ' as CMARITIALSTATUS,' ' as CRESIDENTIALSTATUS,' ' as CNAMEASPERPAN , ' ' as CRELID from DUAL "

                            lcstr = lcstr & "union all SELECT 1 AS ""NHOLDER"", 9 as ""NTRANSACTION"",'01' as ""CUPDATECODE"",' ' AS ""CDINUID"",' ' as ""CEIDNUMBER"",' ' as ""CADDITIONALPAN"",' ' as ""CADDITIONALNAME"", ' ' as ""CRELATIONSHIPDESC"", ' ' as ""CPEPSTATUSDESC"", '' as ""CRELATIONSHIPCODE"", "
                            lcstr = lcstr & " '' as ""CPEPSTATUSCODE"", ' '  as ""CADDRESSPROOFDESC"",' '  as ""CADDRESS1"",' '  as ""CADDRESS2"",' '  as ""CADDRESS3"",' '  as ""CCITY"", ' '  as ""CPIN"",' '  as ""CSTATE"", ' '  as ""COTHERSTATE"",' '  as ""CCOUNTRY"",'' AS ""CSTATECODE"",'' as  ""COTHERRELATION"","
                            lcstr = lcstr & " ' ' as CDESIGNATION ,' ' as CEMAILID ,' ' as CMOBILE ,' ' as CGENDER ,' ' as CMARITIALSTATUS,' ' as CRESIDENTIALSTATUS,' ' as CNAMEASPERPAN , ' ' as CRELID from DUAL "

                            ' This is the final branch, serial 10. Adding or removing a branch
                            ' changes how many rows the grid starts with, and the clause must keep
                            ' the leading "union all".
                            lcstr = lcstr & "union all SELECT 1 AS ""NHOLDER"", 10 as ""NTRANSACTION"",'01' as ""CUPDATECODE"",' ' AS ""CDINUID"",' ' as ""CEIDNUMBER"",' ' as ""CADDITIONALPAN"",' ' as ""CADDITIONALNAME"", ' ' as ""CRELATIONSHIPDESC"", ' ' as ""CPEPSTATUSDESC"", '' as ""CRELATIONSHIPCODE"", "
                            lcstr = lcstr & " '' as ""CPEPSTATUSCODE"", ' '  as ""CADDRESSPROOFDESC"",' '  as ""CADDRESS1"",' '  as ""CADDRESS2"",' '  as ""CADDRESS3"",' '  as ""CCITY"", ' '  as ""CPIN"",' '  as ""CSTATE"", ' '  as ""COTHERSTATE"",' '  as ""CCOUNTRY"",'' AS ""CSTATECODE"",'' as  ""COTHERRELATION"","
                            lcstr = lcstr & " ' ' as CDESIGNATION ,' ' as CEMAILID ,' ' as CMOBILE ,' ' as CGENDER ,' ' as CMARITIALSTATUS,' ' as CRESIDENTIALSTATUS,' ' as CNAMEASPERPAN , ' ' as CRELID from DUAL "

                            ' Editing is switched on before binding so the placeholder rows can be
                            ' filled in directly in the grid.
                            .OptionsBehavior.Editable = True
                            ' The seed query runs through ModDataCall.LD_DataTable using the
                            ' signed-in user's id and password and the first entry of
                            ' gcDataString.
                            Dim dtbItem As DataTable = ModDataCall.LD_DataTable(lcstr, gcUserId, gcUserPass, gcDataString(0), lcerror)

                            ' If the loader returns Nothing or a table with no rows, the grid
                            ' stays unbound and setlookupkra is skipped, but DisableGridFeatures
                            ' below still runs.
                            If dtbItem IsNot Nothing Then
                                If dtbItem.Rows.Count > 0 Then
                                    lousrOtherDetails2.grConkradirector.DataSource = dtbItem.DefaultView

                                    ' setlookupkra runs only after the seed rows are bound, so it
                                    ' works on a populated data source.
                                    setlookupkra()

                                End If
                            End If

                        End If

                        ' This applies to the director view on every KRADIRECTOR call, whether the
                        ' rows were just seeded or already present.
                        Call DisableGridFeatures(lousrOtherDetails2.grvwkradirector)
                    End With
            End Select

            ' These resets sit outside the Select, so they run for any lcgrvwname. Each is called
            ' with an empty second argument and "N" as the third.
            Call SetRepoGridLookupEdit("repokraholder", "", "N")
            Call SetRepoGridLookupEdit("repokratrans", "", "N")

            Call SetRepoGridLookupEdit("repoleGnederKRA", "", "N")
            Call SetRepoGridLookupEdit("repolemaritalstakra", "", "N")
            Call SetRepoGridLookupEdit("repoleresistakra", "", "N")

            ' Locking NTRANSACTION last keeps the serials 1 to 10 fixed even though the view
            ' itself was made editable. This runs even when lcgrvwname matched no case.
            lousrOtherDetails2.grvwkradirector.Columns("NTRANSACTION").OptionsColumn.AllowEdit = False


        Catch ex As Exception
            ' An exception from column setup, the query or the binding lands here, so every step
            ' after the failing one is skipped. CatchOperations receives the exception with
            ' Nothing as its second argument.
            Call CatchOperations(ex, Nothing)
        End Try

    End Sub

End Class
