' Fills DevExpress lookup editors on the global modification form with pick lists chosen by a case
' key. Fillcombo first clears the editor's data source and columns. It then builds an Oracle query
' for the key, either literal rows selected from dual or a read from a local or linked table, and
' loads it through generalmodule.GetDataTable. Next it adds the columns, sets the display and
' value members, and hides code columns. Shared popup and search settings are applied afterwards
' for any key. Option Compare Text makes the Select Case key match without regard to case, so
' "profile" and "Profile" pick the same branch.
Option Compare Text

Imports System.Data.OleDb
Imports DevExpress.XtraRichEdit.Layout.Export
Imports DevExpress.Xpo.DB.Helpers
Imports DevExpress.XtraEditors.Calendar.Animations
Imports DevExpress.XtraScheduler.Xml
Imports DevExpress.XtraNavBar.Helpers
Imports DevExpress.XtraEditors.Mask.MaskSettings
Imports System.Security.Cryptography

Partial Public Class frmLDGlobalmodification
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' The editor arrives typed as Object, so every Properties member is resolved at run time; a
    ''' name that the control does not have fails only when reached and is passed to
    ''' CatchOperations. The lccase argument picks the list, and a key with no branch leaves the
    ''' editor with no data source and no columns, though the common settings after the Select are
    ''' still applied.
    ''' </summary>
    Private Sub Fillcombo(lolookupedit As Object, lccase As String)
        Try
            ' Clearing the data source and columns first means each call rebuilds the list from
            ' scratch instead of mixing it with a previous key's columns.
            lolookupedit.properties.datasource = Nothing
            lolookupedit.Properties.Columns.Clear()
            Dim lcstr As String = ""
            Select Case lccase
                Case "CTCL"
                    With lolookupedit.Properties
                        ' Each pair pairs a numeric code with a "number-name" label, so the shown
                        ' text also carries the code.
                        lcstr = lcstr & " Select '1' as ""NINTERNETSOFTWAREPROVIDER"",'1-Asian-CERC' as ""INTSWNAME"" from dual union all select '2' as ""NINTERNETSOFTWAREPROVIDER"",'2-FT FrontEnd' as ""INTSWNAME""  from dual union all select '3' as ""NINTERNETSOFTWAREPROVIDER"",'3-Reliable' as ""INTSWNAME""  from dual "
                        lcstr = lcstr & " union all select '4' as ""NINTERNETSOFTWAREPROVIDER"",'4-Exchange-Next' as ""INTSWNAME"" from dual union all select '5' as ""NINTERNETSOFTWAREPROVIDER"",'5-Omnesys' as ""INTSWNAME""  from dual "
                        lcstr = lcstr & " union all select '6' as ""NINTERNETSOFTWAREPROVIDER"",'6-Fasttrade' as ""INTSWNAME"" from dual union all select '7' as ""NINTERNETSOFTWAREPROVIDER"",'7-Now' as ""INTSWNAME"" from dual "
                        lcstr = lcstr & " union all select '8' as ""NINTERNETSOFTWAREPROVIDER"",'8-Orion' as ""INTSWNAME"" from dual union all select '9' as ""NINTERNETSOFTWAREPROVIDER"",'9-LD-eQuate' as ""INTSWNAME"" from dual "
                        lcstr = lcstr & " union all select '10' as ""NINTERNETSOFTWAREPROVIDER"",'10-Money Maker' as ""INTSWNAME"" from dual union all select '11' as ""NINTERNETSOFTWAREPROVIDER"",'11-Bolt On WEB' as ""INTSWNAME"" from dual "
                        lcstr = lcstr & " union all select '12' as ""NINTERNETSOFTWAREPROVIDER"",'12-Intellect' as ""INTSWNAME"" from dual "
                        ' In a UNION ALL the result takes its column names from the first SELECT,
                        ' so these rows still arrive under NINTERNETSOFTWAREPROVIDER and INTSWNAME
                        ' despite the different aliases here.
                        lcstr = lcstr & " union all select '13' as ""CINSWCODE"",'13-Flip' as ""INTSW""  from dual "
                        lcstr = lcstr & " union all select '14' as ""CINSWCODE"",'14-Rupee Seed' as ""INTSW""  from dual "
                        ' The code '0' row with empty text gives the user a blank choice, listed
                        ' last because UNION ALL keeps branch order.
                        lcstr = lcstr & " union all select '0' as ""NINTERNETSOFTWAREPROVIDER"", '' as ""INTSWNAME"" from dual "
                        .datasource = generalmodule.GetDataTable(lcstr)
                        ' Columns were cleared on entry, so this count is zero on every call and
                        ' the two columns are always added.
                        If .Columns.Count = 0 Then
                            .Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("NINTERNETSOFTWAREPROVIDER", 10, "Intswprovider"))
                            .Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("INTSWNAME", 10, "Intswprovider"))
                        End If
                        ' EditValue holds the code string (for example '5') while the editor shows
                        ' its label ('5-Omnesys').
                        .DisplayMember = "INTSWNAME"
                        .ValueMember = "NINTERNETSOFTWAREPROVIDER"
                        ' The code column stays bound but is hidden, so the popup shows only the
                        ' labels.
                        .columns("NINTERNETSOFTWAREPROVIDER").visible = False

                    End With
                Case "CS"
                    With lolookupedit.Properties
                        ' Codes '1' to '4' map to Active, Closed, Dormant and Suspended; EditValue
                        ' receives the code text.
                        lcstr = lcstr & "Select '1' as ""CLIENTSTATUS"",'Active' as ""CLSTATUS"" from dual union all select '2' as ""CLIENTSTATUS"",'Closed' as ""CLSTATUS""  from dual union all select '3' as ""CLIENTSTATUS"",'Dormant' as ""CLSTATUS""  from dual "
                        lcstr = lcstr & "union all select '4' as ""CLIENTSTATUS"",'Suspended' as ""CLSTATUS"" from dual "
                        .DataSource = generalmodule.GetDataTable(lcstr)
                        If .Columns.Count = 0 Then
                            .Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("CLIENTSTATUS", 10, "Client_Status"))
                            .Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("CLSTATUS", 10, "Client_Status"))
                        End If
                        .DisplayMember = "CLSTATUS"
                        .ValueMember = "CLIENTSTATUS"
                        .columns("CLIENTSTATUS").visible = False
                    End With
                Case "BSDA"
                    With lolookupedit.Properties
                        ' Codes '1' to '3' are shown as Y, N and O; only the single letter is
                        ' visible once the code column is hidden.
                        lcstr = lcstr & "Select '1' as ""BSDASTATUS"",'Y' as ""CLSTATUS"" from dual union all select '2' as ""BSDASTATUS"",'N' as ""CLSTATUS""  from dual union all select '3' as ""BSDASTATUS"",'O' as ""CLSTATUS""  from dual "
                        .datasource = generalmodule.GetDataTable(lcstr)
                        If .Columns.Count = 0 Then
                            .Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("BSDASTATUS", 10, "BSDA_Status"))
                            .Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("CLSTATUS", 10, "BSDA_Status"))
                        End If
                        .DisplayMember = "CLSTATUS"
                        .ValueMember = "BSDASTATUS"
                        .columns("BSDASTATUS").visible = False
                    End With
                Case "Profile"
                    With lolookupedit.Properties
                        ' DISTINCT removes repeated code and name pairs, and the rows are ordered
                        ' by profile code.
                        lcstr = lcstr & " select distinct tblutiprofile.nprofilecode as ""PROFILECODE"",tblutiprofile.cprofilename as ""PROFILENAME"" from tblutiprofile order by nprofilecode"
                        .datasource = generalmodule.GetDataTable(lcstr)
                        If .Columns.Count = 0 Then
                            .Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("PROFILECODE", 10, "PROFILE"))
                            .Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("PROFILENAME", 10, "PROFILE"))
                        End If
                        .DisplayMember = "PROFILENAME"
                        ' Both members use the name, so EditValue is the profile name, not the
                        ' code, and the code column is left visible in the popup.
                        .ValueMember = "PROFILENAME"
                    End With
                Case "STCI"
                    With lolookupedit.Properties
                        ' The scheme list has one column, whose text serves as both the shown and
                        ' the stored value.
                        lcstr = lcstr & "Select '3 in 1 Plus' as ""CSCHEMETYPE"" from dual union all select '3 in 1' as ""CSCHEMETYPE""  from dual union all select '2 in 1' as ""CSCHEMETYPE""  from dual "
                        lcstr = lcstr & "union all select'2 NDPMS FI' as ""CSCHEMETYPE"" from dual union all select '1 NDPMS EQUITY+FI' as ""CSCHEMETYPE""  from dual union all select 'NDPMS EQUITY)' as ""CSCHEMETYPE""  from dual "
                        .datasource = generalmodule.GetDataTable(lcstr)
                        If .Columns.Count = 0 Then
                            .Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("CSCHEMETYPE", 10, "SCHEME_TYPE"))

                        End If
                        .DisplayMember = "CSCHEMETYPE"
                        .ValueMember = "CSCHEMETYPE"
                    End With
                Case "RC/B2B"
                    With lolookupedit
                        ' The data source was set to Nothing on entry, so this test passes on
                        ' every call and the list is reloaded each time.
                        If .Properties.DataSource Is Nothing = True Then
                            ' The alias is unquoted, so Oracle returns it in upper case, which
                            ' matches the member names set below.
                            lcstr = lcstr & "Select 'B2B' as CCLIENTPAYCATEGORY from dual union all select 'R-C' as CCLIENTPAYCATEGORY from dual"
                            .Properties.datasource = generalmodule.GetDataTable(lcstr)
                            If .Properties.Columns.Count = 0 Then
                                .Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("CCLIENTPAYCATEGORY", 10, "Pay Category"))
                            End If
                            .Properties.DisplayMember = "CCLIENTPAYCATEGORY"
                            .Properties.ValueMember = "CCLIENTPAYCATEGORY"
                        End If
                    End With

                Case "Billing"
                    With lolookupedit
                        If .Properties.DataSource Is Nothing = True Then
                            ' The table is read through the cmcdsllink database link. The
                            ' description is trimmed so the shown text carries no padding, and the
                            ' frequency number becomes the stored value.
                            lcstr = lcstr & "select trim(dpcdsl.tblbillingfrequencylookup.CBILLINGDESCRIPTION) as CBILLINGDESCRIPTION,dpcdsl.tblbillingfrequencylookup.NBILLINGFREQUENCY from dpcdsl.tblbillingfrequencylookup@cmcdsllink "
                            .Properties.datasource = generalmodule.GetDataTable(lcstr)
                            If .Properties.Columns.Count = 0 Then
                                .Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("CBILLINGDESCRIPTION", 10, "Billing Freq."))
                                .Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("NBILLINGFREQUENCY", 10, "BillFreq."))
                            End If
                            .Properties.columns("NBILLINGFREQUENCY").Visible = False
                            .Properties.DisplayMember = "CBILLINGDESCRIPTION"
                            .Properties.ValueMember = "NBILLINGFREQUENCY"
                        End If
                    End With
                Case "Risk"
                    With lolookupedit

                        If .Properties.DataSource Is Nothing = True Then
                            ' Each risk level maps to a one-letter code (N, L, M, H) that is
                            ' stored, while the description is shown.
                            lcstr = lcstr & "Select 'N' as CCATEGORYCODE,'Not Defined' as CCATEGORYDESC from dual union all Select 'L' as CCATEGORYCODE,'Low Risk' as CCATEGORYDESC from dual union all Select 'M' as CCATEGORYCODE,'Medium Risk' as CCATEGORYDESC from dual union all Select 'H' as CCATEGORYCODE,'High Risk' as CCATEGORYDESC from dual"
                            .Properties.DataSource = generalmodule.GetDataTable(lcstr)
                            ' This Space close-up key is set again for every key after the Select,
                            ' so removing it here alone changes nothing.
                            .Properties.CloseUpKey = New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.Space)
                            If .Properties.Columns.Count = 0 Then
                                .Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("CCATEGORYCODE", 8, "Code"))
                                .Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("CCATEGORYDESC", 8, "Description"))

                            End If
                            .Properties.DisplayMember = "CCATEGORYDESC"
                            .Properties.ValueMember = "CCATEGORYCODE"
                            .Properties.Columns("CCATEGORYCODE").Visible = False
                        End If
                    End With
                Case "Statement"
                    With lolookupedit

                        If .Properties.DataSource Is Nothing = True Then
                            lcstr = lcstr & "select trim(dpcdsl.tblstatementfrequencylookup.CSTATEMENTDESCRIPTION) as CSTATEMENTDESCRIPTION,dpcdsl.tblstatementfrequencylookup.NSTATEMENTFREQUENCY from dpcdsl.tblstatementfrequencylookup@cmcdsllink "
                            .Properties.datasource = generalmodule.GetDataTable(lcstr)
                            If .Properties.Columns.Count = 0 Then
                                .Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("CSTATEMENTDESCRIPTION", 10, "Stmt. Desc"))
                                .Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("NSTATEMENTFREQUENCY", 10, "StmtFreq"))
                            End If
                            .Properties.Columns("NSTATEMENTFREQUENCY").Visible = False
                            .Properties.DisplayMember = "CSTATEMENTDESCRIPTION"
                            .Properties.ValueMember = "NSTATEMENTFREQUENCY"
                        End If
                    End With

                Case "Income"
                    With lolookupedit


                        If .Properties.DataSource Is Nothing = True Then
                            ' Unlike the other branches, this one assigns the query instead of
                            ' appending it. "order by 1" sorts by the trimmed income description,
                            ' the first select column.
                            lcstr = "Select trim(tblccmkraannualincome.caidesc) as ""CAIDESC"",tblccmkraannualincome.caicode as ""CAICODE"" from tblccmkraannualincome order by 1 asc"
                            .Properties.datasource = generalmodule.GetDataTable(lcstr)
                            .Properties.CloseUpKey = New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.Space)
                            If .Properties.Columns.Count = 0 Then
                                .Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("CAIDESC", 20, "Income Desc"))
                                .Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("CAICODE", 20, "Income Code"))
                            End If
                            .Properties.DisplayMember = "CAIDESC"
                            .Properties.ValueMember = "CAICODE"
                            .Properties.Columns("CAICODE").Visible = False
                        End If
                    End With

                Case "ECAS"

                    With lolookupedit
                        If .Properties.DataSource Is Nothing = True Then
                            ' Reads the CAS mode lookup over the linked database; the description
                            ' alias CCASMODEDESC is the name used for display below.
                            lcstr = "Select CCASMODE as CCASMODE, CCASDESC as CCASMODEDESC  from dpcdsl.tblCustCASModeLookup@CMCDSLLINK "
                            .Properties.datasource = generalmodule.GetDataTable(lcstr)
                            .Properties.CloseUpKey = New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.Space)
                            If .Properties.Columns.Count = 0 Then
                                .Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("CCASMODE", 8, "CCASMODE"))
                                .Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("CCASMODEDESC", 8, "CCASMODEDESC"))

                            End If
                            .Properties.DisplayMember = "CCASMODEDESC"
                            .Properties.ValueMember = "CCASMODE"
                            .Properties.Columns("CCASMODE").Visible = False
                        End If
                    End With
            End Select
            ' These settings run after every branch, including an unmatched key, so all editors
            ' filled here share the same behaviour.
            lolookupedit.Properties.ShowPopupShadow = False
            ' AutoComplete completes typed text from the display column of the loaded rows.
            lolookupedit.Properties.SearchMode = DevExpress.XtraEditors.Controls.SearchMode.AutoComplete
            lolookupedit.Properties.CloseUpKey = New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.Space)
            ' With Never, clicking or typing in the edit box does not open the popup, so the list
            ' is reached through the editor's button or keyboard, and Space closes it.
            lolookupedit.Properties.ShowDropDown = DevExpress.XtraEditors.Controls.ShowDropDown.Never
        Catch ex As Exception
            ' Any failure, such as a query error or a missing column name in the Columns indexer,
            ' is handed to CatchOperations with this form; the editor may then be left with
            ' cleared columns and no data source.
            CatchOperations(ex, Me)
        End Try
    End Sub

    
End Class
