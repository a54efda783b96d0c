' Fills the client master form's combo boxes, lookup editors and grid repository editors, choosing
' which set to load from the group category at index 16 of glGroupCategory ("WCMS" or "ANC"), then
' adding the journal-voucher editors when glUserCategory is "INTERNAL". Fixed option lists are
' typed in directly; the rest come from master tables, each through the same steps: build the SQL;
' when glDCF is 1, append a fresh Rnd() value kept in the shared glPos, write a trace log and
' encrypt the text; then fetch a DataTable, bind it with display and value members and dispose it.
' The controls live on the user controls loUsrSpecDetails, loUsrJVDetails and loUsrNORBENODetails,
' plus the form's chkCon editor, and every fetch is given the connection globals. Option Compare
' Text makes the category tests ignore case, so "wcms" matches as well.
Option Compare Text

Imports CCMService.Common
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraRichEdit

Partial Public Class FrmClientMaster_New
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Each list is cleared before items are added, so calling this again replaces the lists rather
    ''' than duplicating them. Every step sits in one Try block, so the first exception goes to
    ''' HandleException and every dropdown after the failing step is left as it was.
    ''' </summary>
    Private Sub LoadScreenCombosDropDown()
        Dim lsQuery As String = String.Empty
        Dim loData As DataTable
        ' lsError is handed to LookUpEditWithColumns and DBCon.GetData for their error text; this
        ' method does not test what comes back in it.
        Dim lsError As String = ""
        Try
            ' Only the "WCMS" and "ANC" categories load anything in this If; any other value goes
            ' straight to the INTERNAL check further down.
            If glGroupCategory(16) = "WCMS" Then

                ' The grid check editor maps checked to Decimal 1 and unchecked to 0. A null cell
                ' is drawn as grayed, and the grayed state also stands for 0, so a cell left
                ' grayed or unchecked both mean 0.
                Dim reproof As RepositoryItemCheckEdit = loUsrSpecDetails.RepChkChequeBounced
                With reproof
                    .ValueChecked = 1D
                    .ValueUnchecked = 0D
                    .ValueGrayed = 0D
                    .NullStyle = DevExpress.XtraEditors.Controls.StyleIndeterminate.Grayed
                    .NullText = 0D
                    .CheckStyle = DevExpress.XtraEditors.Controls.CheckStyles.Standard
                End With

                ' Uses the same 1/0 mapping as RepChkChequeBounced above, so both grid columns
                ' read and write the same Decimal values.
                Dim Repochk As RepositoryItemCheckEdit = loUsrSpecDetails.Repochksel
                With Repochk
                    .ValueChecked = 1D
                    .ValueUnchecked = 0D
                    .ValueGrayed = 0D
                    .NullStyle = DevExpress.XtraEditors.Controls.StyleIndeterminate.Grayed
                    .NullText = 0D
                    .CheckStyle = DevExpress.XtraEditors.Controls.CheckStyles.Standard
                End With

                lsQuery = String.Empty
                lsQuery += " SELECT"
                lsQuery += " OCCM_PRO_CODE"
                lsQuery += " FROM ONLINE_CCM_MASTER_PROFILE"
                ' When glDCF is 1, the plain query, with a random number after a space, is logged
                ' and then encrypted under the key "AUTOUPDATEDROPDOWN". The encrypted text and
                ' glDCF then go to CommonMasterSetting together.
                If glDCF = 1 Then
                    ' Rnd() with no argument returns the next Single from the generator, at least
                    ' 0 and below 1, and it is stored in the shared glPos before being appended.
                    glPos = Rnd()
                    lsQuery += " " + glPos
                    CCMService.Common.Logger.WriteLog(LogCategory.Trace, "LoadScreen:" & lsQuery)
                    lsQuery = CCMService.Common.CommonCryptoEngine.EncryptSql(lsQuery, "AUTOUPDATEDROPDOWN")
                End If
                ' CommonMasterSetting may return Nothing, and this is checked. The profile list is
                ' replaced only when at least one row comes back, so an empty result leaves the
                ' previous items in place.
                loData = CommonMasterSetting(lsQuery, glDCF)
                If loData IsNot Nothing Then
                    If loData.Rows.Count > 0 Then
                        loUsrSpecDetails.ccboProfile.Properties.Items.Clear()
                        For lbcount As Integer = 0 To loData.Rows.Count - 1
                            ' Codes are trimmed before being added, so values padded with spaces
                            ' in the table appear without them.
                            loUsrSpecDetails.ccboProfile.Properties.Items.Add(loData.Rows(lbcount)("OCCM_PRO_CODE").ToString.Trim)
                        Next
                    End If
                    ' The table is disposed once its values have been copied into the combo,
                    ' whether or not it had rows.
                    loData.Dispose()
                End If

                ' A fixed status list. Items are appended in order, so "Select" is index 0 and
                ' "Due Service" is index 5.
                With loUsrSpecDetails.ccboStatus.Properties.Items
                    .Clear()
                    .Add("Select")
                    .Add("Active")
                    .Add("Inactive")
                    .Add("Freeze")
                    .Add("Closed")
                    .Add("Due Service")
                End With

                With loUsrSpecDetails.ccboLineofBusiness.Properties.Items
                    .Clear()
                    ' Add returns the new item's index (0 for Broking, 1 for Insurance); the lblob
                    ' variables only hold those indexes.
                    Dim lblob11 As Integer = .Add("Broking")
                    Dim lblob12 As Integer = .Add("Insurance")
                End With


                lsQuery = String.Empty
                loData = Nothing
                ' Categories are sorted by OCCM_CAT_CODE but only the names are added, so the
                ' combo's order follows the codes while its items are the names.
                lsQuery += "SELECT OCCM_CAT_NAME FROM ONLINE_CCM_MASTER_CATEGORY ORDER BY OCCM_CAT_CODE"
                If glDCF = 1 Then
                    glPos = Rnd()
                    lsQuery += " " + glPos
                    CCMService.Common.Logger.WriteLog(LogCategory.Trace, "LoadScreen:" & lsQuery)
                    lsQuery = CCMService.Common.CommonCryptoEngine.EncryptSql(lsQuery, "AUTOUPDATEDROPDOWN")
                End If
                ' Handles Nothing and an empty result the same way as the profile list above.
                loData = CommonMasterSetting(lsQuery, glDCF)
                If loData IsNot Nothing Then
                    If loData.Rows.Count > 0 Then
                        loUsrSpecDetails.ccboBillCategory.Properties.Items.Clear()
                        For lnCount As Integer = 0 To loData.Rows.Count - 1
                            loUsrSpecDetails.ccboBillCategory.Properties.Items.Add(loData.Rows(lnCount)("OCCM_CAT_NAME").ToString.Trim)
                        Next
                    End If
                    loData.Dispose()
                End If

                ' Scheme has two fixed options: Commission Based at index 0 and Fees Only at index
                ' 1.
                With loUsrSpecDetails.ccBoScheme.Properties.Items
                    .Clear()
                    Dim lblob13 As Integer = .Add("Commission Based")
                    Dim lblob14 As Integer = .Add("Fees Only")
                End With

                ' Six scheme types in this order, from Normal at index 0 to Research Advisory at
                ' index 5.
                With loUsrSpecDetails.ccboSchemeType.Properties.Items
                    .Clear()
                    .Add("Normal")
                    .Add("Provident Fund")
                    Dim lblob1 As Integer = .Add("Life Insurance")
                    Dim lblob2 As Integer = .Add("Health Insurance")
                    Dim lblob As Integer = .Add("Retirement Scheme")
                    .Add("Research Advisory")
                End With

                ' "Select" comes first, then nine ranges. Each range text keeps a trailing space,
                ' so an item's value is, for example, "0.10-0.20 PA " including the space.
                With loUsrSpecDetails.ccboCDSILBilling.Properties.Items
                    .Clear()
                    Dim lblob15 As Integer = .Add("Select")
                    .Add("0-0.10 PA ")
                    Dim lblob16 As Integer = .Add("0.10-0.20 PA ")
                    Dim lblob17 As Integer = .Add("0.20-0.30 PA ")
                    Dim lblob18 As Integer = .Add("0.30-0.40 PA ")
                    Dim lblob19 As Integer = .Add("0.40-0.50 PA ")
                    .Add("0.50-0.60 PA ")
                    .Add("0.60-0.70 PA ")
                    .Add("0.70-0.80 PA ")
                    .Add("0.80-0.90 PA ")
                End With

                ' Risk tolerance offers three entries: Select, Low and Moderately High, at indexes
                ' 0 to 2.
                With loUsrSpecDetails.ccborisktolerence
                    .Properties.Items.Clear()
                    Dim lblob20 As Integer = .Properties.Items.Add("Select")
                    Dim lblob21 As Integer = .Properties.Items.Add("Low")

                    Dim lblob4 As Integer = .Properties.Items.Add("Moderately High")
                End With

                With loUsrSpecDetails.ccbooverallinvstgoals
                    .Properties.Items.Clear()
                    .Properties.Items.Add("Select")
                    .Properties.Items.Add("Capital Appreciation")
                    Dim lblob7 As Integer = .Properties.Items.Add("Income")


                End With
                ' Four education entries, with Select at index 0 followed by Matriculation,
                ' Graduate and Post Graduate.
                With loUsrSpecDetails.ccboeduqualification
                    .Properties.Items.Clear()
                    Dim lblob10 As Integer = .Properties.Items.Add("Select")
                    .Properties.Items.Add("Matriculation")

                    Dim lblob8 As Integer = .Properties.Items.Add("Graduate")
                    .Properties.Items.Add("Post Graduate")

                End With

                ' The relation list has eight entries, with Select first at index 0 and Other last
                ' at index 7.
                With loUsrSpecDetails.ccboutipoarelation
                    .Properties.Items.Clear()
                    Dim lblob As Integer = .Properties.Items.Add("Select")
                    Dim lblob3 As Integer = .Properties.Items.Add("Broker")
                    Dim lblob5 As Integer = .Properties.Items.Add("Branch")
                    Dim lblob6 As Integer = .Properties.Items.Add("Authorised Person")

                    Dim lblob9 As Integer = .Properties.Items.Add("Franchisee")
                    Dim lblob30 As Integer = .Properties.Items.Add("Authorised Dealer")
                    Dim lblob22 As Integer = .Properties.Items.Add("Sub Broker")
                    Dim lblob35 As Integer = .Properties.Items.Add("Other")
                End With

                ' Portfolio bands come after Select in ascending order, from "less than 5 Lacs" at
                ' index 1 to "50 Lacs and upwards" at index 5.
                With loUsrSpecDetails.cboutimarketvalueportfolio
                    .Properties.Items.Clear()
                    .Properties.Items.Add("Select")
                    .Properties.Items.Add("less than 5 Lacs")
                    Dim lblob27 As Integer = .Properties.Items.Add("5-10 Lacs")
                    .Properties.Items.Add("10-25 Lacs")
                    .Properties.Items.Add("25-50 Lacs")
                    .Properties.Items.Add("50 Lacs and upwards")

                End With
                ' Unlike most lists here, "Select" is added last, at index 4, after the four
                ' account types.
                With loUsrSpecDetails.ccboutiactype
                    .Properties.Items.Clear()
                    Dim lblob23 As Integer = .Properties.Items.Add("Individual")

                    Dim lblob24 As Integer = .Properties.Items.Add("Huf")
                    Dim lblob25 As Integer = .Properties.Items.Add("Partnership")
                    Dim lblob26 As Integer = .Properties.Items.Add("Corporate")
                    Dim lblob28 As Integer = .Properties.Items.Add("Select")

                End With


                ' Client types NRI, HNI, Retail and Trader take indexes 0 to 3, and "Select" comes
                ' after them at index 4.
                With loUsrSpecDetails.ccbouticlienttype.Properties.Items
                    .Clear()
                    Dim lblob29 As Integer = .Add("NRI")
                    Dim lblob32 As Integer = .Add("HNI")

                    Dim lblob33 As Integer = .Add("Retail")
                    .Add("Trader")
                    Dim lblob34 As Integer = .Add("Select")
                End With


                loData = Nothing
                lsQuery = String.Empty
                ' Legal-type codes are cast to NUMBER for sorting, so for example code 2 comes
                ' before 10, which a plain text sort would put the other way round.
                lsQuery += "SELECT OCCM_LEG_CODE, OCCM_LEG_DESC FROM ONLINE_CCM_LEGAL_TYPE ORDER BY "
                lsQuery += " CAST(OCCM_LEG_CODE AS NUMBER) "
                If glDCF = 1 Then
                    glPos = Rnd()
                    lsQuery += " " + glPos
                    CCMService.Common.Logger.WriteLog(LogCategory.Trace, "LoadScreen:" & lsQuery)
                    lsQuery = CCMService.Common.CommonCryptoEngine.EncryptSql(lsQuery, "AUTOUPDATEDROPDOWN")
                End If
                ' LookUpEditWithColumns receives the scrutinizer editor, the query and the first
                ' entry of glConnServer, and returns error text into lsError. The editor settings
                ' below are applied after that call.
                lsError = LookUpEditWithColumns(loUsrSpecDetails.leScrutinizer, lsQuery, glConnUser, glConnPassword, glConnServer(0), Nothing, Nothing)

                ' HideTextEditor lets a value be picked only from the popup, not typed, and
                ' ShowPopupShadow False drops the popup's shadow.
                With loUsrSpecDetails.leScrutinizer.Properties
                    .TextEditStyle = TextEditStyles.HideTextEditor
                    .ShowPopupShadow = False

                    ' A column is added only when the editor has none, so reloading does not stack
                    ' duplicate "Legal Code" columns. The code is both the displayed and the
                    ' stored value.
                    If .Columns.Count = 0 Then
                        .Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("OCCM_LEG_CODE", 20,
                                                                                          "Legal Code"))
                    End If
                    .DisplayMember = "OCCM_LEG_CODE"
                    .ValueMember = "OCCM_LEG_CODE"

                End With

                loData = New DataTable
                lsQuery = String.Empty
                ' Columns are aliased to Code and description, and the editor below binds to the
                ' lower-case alias "description" by name.
                lsQuery += "SELECT OCCM_OCT_CODE AS Code, OCCM_OCT_DESC as description "
                lsQuery += " FROM ONLINE_CCM_OCCUPATION_TYPE ORDER BY "
                lsQuery += " CAST(OCCM_OCT_CODE AS NUMBER) "
                If glDCF = 1 Then
                    glPos = Rnd()
                    lsQuery += " " + glPos
                    CCMService.Common.Logger.WriteLog(LogCategory.Trace, "LoadScreen:" & lsQuery)
                    ' The key string passed to EncryptSql differs from the one used by the
                    ' profile, category and legal-type blocks. Each query is encrypted under
                    ' whichever key its own block names.
                    lsQuery = CCMService.Common.CommonCryptoEngine.EncryptSql(lsQuery, "SQL_KEY_PLACEHOLDER")
                End If
                ' From here on, fetches go through DBCon.GetData with the connection globals and
                ' glDCF, and the returned table is bound straight away.
                loData = DBCon.GetData(lsQuery, glConnUser, glConnPassword, glConnServer(0), lsError, glDCF)
                With loUsrSpecDetails.leOccupation.Properties
                    .DataSource = loData.DefaultView
                    .TextEditStyle = TextEditStyles.HideTextEditor
                    .ShowPopupShadow = False
                    ' The display and value members are set only on the first load, together with
                    ' the column. Both are the description, so an occupation is stored as its text
                    ' rather than its code.
                    If .Columns.Count = 0 Then
                        .Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("description", 20,
                                                                                          "Occupation Description"))
                        .DisplayMember = "description"
                        .ValueMember = "description"
                    End If
                End With
                ' DataTable.Dispose does not clear the rows, so the view already assigned as
                ' DataSource still shows them after this.
                loData.Dispose()
                loData = Nothing

                lsQuery = String.Empty
                ' Grouping by MICR code with MAX of the bank name gives one row per code. For
                ' example, two rows for one code with different names yield a single "code / name"
                ' entry that uses the name sorting last.
                lsQuery += "SELECT OJM_BNK_MCR_CODE, OJM_BNK_MCR_CODE || ' / ' || MAX(OJM_BNK_NAME) AS BANKNM "
                lsQuery += " FROM ONLINE_CCM_JVMASTER "
                lsQuery += " GROUP BY OJM_BNK_MCR_CODE "
                If glDCF = 1 Then
                    glPos = Rnd()
                    lsQuery += " " + glPos
                    CCMService.Common.Logger.WriteLog(LogCategory.Trace, "LoadScreen:" & lsQuery)
                    lsQuery = CCMService.Common.CommonCryptoEngine.EncryptSql(lsQuery, "SQL_KEY_PLACEHOLDER")
                End If
                loData = DBCon.GetData(lsQuery, glConnUser, glConnPassword, glConnServer(0), lsError, glDCF)
                ' RepMICRCode shows and stores the bare code; the combined BANKNM column is
                ' fetched but not named as a member here. The INTERNAL block binds this editor
                ' again, so for internal WCMS users that later binding is the one kept.
                loUsrJVDetails.RepMICRCode.DataSource = loData.DefaultView
                loUsrJVDetails.RepMICRCode.DisplayMember = "OJM_BNK_MCR_CODE"
                loUsrJVDetails.RepMICRCode.ValueMember = "OJM_BNK_MCR_CODE"
                loData.Dispose()
                loData = Nothing
            ElseIf glGroupCategory(16) = "ANC" Then
                lsQuery = String.Empty
                ' Bank name and code are combined into BankBranchCode, but the lookup displays the
                ' name and stores the code.
                lsQuery += " SELECT OCCM_BNK_NAME, OCCM_BNK_CODE, OCCM_BNK_NAME || ' / ' || OCCM_BNK_CODE AS BankBranchCode"
                lsQuery += " FROM ONLINE_CCM_BANK_BRANCH ORDER BY OCCM_BNK_NAME , OCCM_BNK_CODE"
                If glDCF = 1 Then
                    glPos = Rnd()
                    lsQuery += " " + glPos
                    CCMService.Common.Logger.WriteLog(LogCategory.Trace, "LoadScreen:" & lsQuery)
                    lsQuery = CCMService.Common.CommonCryptoEngine.EncryptSql(lsQuery, "SQL_KEY_PLACEHOLDER")
                End If
                loData = DBCon.GetData(lsQuery, glConnUser, glConnPassword, glConnServer(0), lsError, glDCF)
                ' The Properties object is held in a local only to shorten the assignments;
                ' setting the local to Nothing afterwards leaves the editor's settings in place.
                Dim INCrepo As RepositoryItemGridLookUpEdit = loUsrNORBENODetails.geBankDSTCode.Properties
                INCrepo.DataSource = loData.DefaultView
                INCrepo.DisplayMember = "OCCM_BNK_NAME"
                INCrepo.ValueMember = "OCCM_BNK_CODE"
                INCrepo = Nothing
                loData.Dispose()
                loData = Nothing

                lsQuery = String.Empty
                ' The DSA lookup shows "code / name" and stores the client code. The same
                ' ONLINE_CCM_IEP_DETAILS rows also feed the ICMS and agent lookups further down
                ' under other aliases.
                lsQuery += "SELECT ociep_cli_code, ociep_cli_code || ' / ' || ociep_name as empname  "
                lsQuery += " FROM ONLINE_CCM_IEP_DETAILS "
                lsQuery += " ORDER BY OCIEP_CLI_CODE "
                If glDCF = 1 Then
                    glPos = Rnd()
                    lsQuery += " " + glPos
                    CCMService.Common.Logger.WriteLog(LogCategory.Trace, "LoadScreen:" & lsQuery)
                    lsQuery = CCMService.Common.CommonCryptoEngine.EncryptSql(lsQuery, "SQL_KEY_PLACEHOLDER")
                End If
                loData = DBCon.GetData(lsQuery, glConnUser, glConnPassword, glConnServer(0), lsError, glDCF)
                Dim DSACrepo As RepositoryItemGridLookUpEdit = loUsrNORBENODetails.geDSACode.Properties
                DSACrepo.DataSource = loData.DefaultView
                DSACrepo.DisplayMember = "empname"
                DSACrepo.ValueMember = "ociep_cli_code"
                DSACrepo = Nothing
                loData.Dispose()
                loData = Nothing

                lsQuery = String.Empty
                ' The profile lookup shows "code / name" and stores OCCM_PRO_CODE.
                lsQuery += "SELECT OCCM_PRO_CODE, OCCM_PRO_CODE || ' / ' || OCCM_PRO_NAME as proname  "
                lsQuery += "FROM ONLINE_CCM_MASTER_PROFILE "
                lsQuery += "ORDER BY OCCM_PRO_CODE "
                If glDCF = 1 Then
                    glPos = Rnd()
                    lsQuery += " " + glPos
                    CCMService.Common.Logger.WriteLog(LogCategory.Trace, "LoadScreen:" & lsQuery)
                    lsQuery = CCMService.Common.CommonCryptoEngine.EncryptSql(lsQuery, "SQL_KEY_PLACEHOLDER")
                End If
                loData = DBCon.GetData(lsQuery, glConnUser, glConnPassword, glConnServer(0), lsError, glDCF)
                Dim PROrepo As RepositoryItemGridLookUpEdit = loUsrNORBENODetails.geProfileCode.Properties
                PROrepo.DataSource = loData.DefaultView
                PROrepo.DisplayMember = "proname"
                PROrepo.ValueMember = "OCCM_PRO_CODE"
                PROrepo = Nothing
                loData.Dispose()
                loData = Nothing

                lsQuery = String.Empty
                ' Branch rows are fetched here for the source branch and fetched again with the
                ' same SQL for the access branch below, so the two editors get separate tables.
                lsQuery += "SELECT ocb_code, ocb_code || ' / ' || ocb_desc as branchdesc  "
                lsQuery += "FROM ONLINE_CCM_BRANCH "
                lsQuery += "ORDER BY OCB_code "
                If glDCF = 1 Then
                    glPos = Rnd()
                    lsQuery += " " + glPos
                    CCMService.Common.Logger.WriteLog(LogCategory.Trace, "LoadScreen:" & lsQuery)
                    lsQuery = CCMService.Common.CommonCryptoEngine.EncryptSql(lsQuery, "SQL_KEY_PLACEHOLDER")
                End If
                loData = DBCon.GetData(lsQuery, glConnUser, glConnPassword, glConnServer(0), lsError, glDCF)
                Dim SRCrepo As RepositoryItemGridLookUpEdit = loUsrNORBENODetails.geSourceBranch.Properties
                SRCrepo.DataSource = loData.DefaultView
                SRCrepo.DisplayMember = "branchdesc"
                SRCrepo.ValueMember = "ocb_code"
                SRCrepo = Nothing
                loData.Dispose()
                loData = Nothing

                lsQuery = String.Empty
                ' EMPLOYEE_CODE and ICMSDESC are the names the editor binds to, so renaming either
                ' alias in the SQL means changing the matching member as well.
                lsQuery += "SELECT  OCIEP_CLI_CODE EMPLOYEE_CODE, OCIEP_CLI_CODE || ' / ' ||  OCIEP_NAME ICMSDESC "
                lsQuery += " FROM ONLINE_CCM_IEP_DETAILS "
                lsQuery += " ORDER BY OCIEP_CLI_CODE "
                If glDCF = 1 Then
                    glPos = Rnd()
                    lsQuery += " " + glPos
                    CCMService.Common.Logger.WriteLog(LogCategory.Trace, "LoadScreen:" & lsQuery)
                    lsQuery = CCMService.Common.CommonCryptoEngine.EncryptSql(lsQuery, "SQL_KEY_PLACEHOLDER")
                End If
                loData = DBCon.GetData(lsQuery, glConnUser, glConnPassword, glConnServer(0), lsError, glDCF)
                Dim ICMSrepo As RepositoryItemGridLookUpEdit = loUsrNORBENODetails.geICMSDSTCode.Properties
                ICMSrepo.DataSource = loData.DefaultView
                ICMSrepo.DisplayMember = "ICMSDESC"
                ICMSrepo.ValueMember = "EMPLOYEE_CODE"
                ICMSrepo = Nothing
                loData.Dispose()
                loData = Nothing

                lsQuery = String.Empty
                ' Same rows as the ICMS lookup, but with the display alias AGENTNAME.
                lsQuery += "SELECT OCIEP_CLI_CODE EMPLOYEE_CODE, OCIEP_CLI_CODE || ' / ' || OCIEP_NAME AGENTNAME "
                lsQuery += " FROM ONLINE_CCM_IEP_DETAILS "
                lsQuery += " ORDER BY OCIEP_CLI_CODE "
                If glDCF = 1 Then
                    glPos = Rnd()
                    lsQuery += " " + glPos
                    CCMService.Common.Logger.WriteLog(LogCategory.Trace, "LoadScreen:" & lsQuery)
                    lsQuery = CCMService.Common.CommonCryptoEngine.EncryptSql(lsQuery, "SQL_KEY_PLACEHOLDER")
                End If
                loData = DBCon.GetData(lsQuery, glConnUser, glConnPassword, glConnServer(0), lsError, glDCF)
                Dim AGrpo As RepositoryItemGridLookUpEdit = loUsrNORBENODetails.geAgentCode.Properties
                AGrpo.DataSource = loData.DefaultView
                AGrpo.DisplayMember = "AGENTNAME"
                AGrpo.ValueMember = "EMPLOYEE_CODE"
                AGrpo = Nothing
                loData.Dispose()
                loData = Nothing


                lsQuery = String.Empty
                ' The dealer lookup shows "code / name" from ONLINE_CCM_IEP_DEALER and stores the
                ' employee code.
                lsQuery += "SELECT OCIED_EMP_CODE, OCIED_EMP_CODE || ' / ' || OCIED_NAME as dealerdesc  "
                lsQuery += "FROM ONLINE_CCM_IEP_DEALER "
                lsQuery += "ORDER BY OCIED_EMP_CODE "
                If glDCF = 1 Then
                    glPos = Rnd()
                    lsQuery += " " + glPos
                    CCMService.Common.Logger.WriteLog(LogCategory.Trace, "LoadScreen:" & lsQuery)
                    lsQuery = CCMService.Common.CommonCryptoEngine.EncryptSql(lsQuery, "SQL_KEY_PLACEHOLDER")
                End If
                loData = DBCon.GetData(lsQuery, glConnUser, glConnPassword, glConnServer(0), lsError, glDCF)
                Dim DTC As RepositoryItemGridLookUpEdit = loUsrNORBENODetails.geDealerCode.Properties
                DTC.DataSource = loData.DefaultView
                DTC.DisplayMember = "dealerdesc"
                DTC.ValueMember = "OCIED_EMP_CODE"
                DTC = Nothing
                loData.Dispose()
                loData = Nothing

                lsQuery = String.Empty
                lsQuery += "SELECT ocb_code, ocb_code || ' / ' || ocb_desc as branchdesc  "
                lsQuery += "FROM ONLINE_CCM_BRANCH "
                lsQuery += "ORDER BY OCB_code "
                If glDCF = 1 Then
                    glPos = Rnd()
                    lsQuery += " " + glPos
                    CCMService.Common.Logger.WriteLog(LogCategory.Trace, "LoadScreen:" & lsQuery)
                    lsQuery = CCMService.Common.CommonCryptoEngine.EncryptSql(lsQuery, "SQL_KEY_PLACEHOLDER")
                End If
                loData = DBCon.GetData(lsQuery, glConnUser, glConnPassword, glConnServer(0), lsError, glDCF)
                Dim ACBrepo As RepositoryItemGridLookUpEdit = loUsrNORBENODetails.geAccessBranch.Properties
                ACBrepo.DataSource = loData.DefaultView
                ACBrepo.DisplayMember = "branchdesc"
                ACBrepo.ValueMember = "ocb_code"
                ACBrepo = Nothing
                loData.Dispose()
                loData = Nothing

                'TEAM LEADER
                lsQuery = String.Empty
                ' Only team leaders with OCIT_ACTIVATE = 1 are offered. This separator has no
                ' spaces, so entries read like "code/name".
                lsQuery += "SELECT OCIT_EMP_CODE , OCIT_EMP_CODE || '/'||OCIT_EMP_NAME as TeamName "
                lsQuery += " FROM ONLINE_CCM_IEP_TEAM "
                lsQuery += " WHERE OCIT_ACTIVATE = 1 "
                lsQuery += " ORDER BY OCIT_EMP_CODE "
                If glDCF = 1 Then
                    glPos = Rnd()
                    lsQuery += " " + glPos
                    CCMService.Common.Logger.WriteLog(LogCategory.Trace, "LoadScreen:" & lsQuery)
                    lsQuery = CCMService.Common.CommonCryptoEngine.EncryptSql(lsQuery, "SQL_KEY_PLACEHOLDER")
                End If
                loData = DBCon.GetData(lsQuery, glConnUser, glConnPassword, glConnServer(0), lsError, glDCF)
                Dim TLCrepo As RepositoryItemGridLookUpEdit = loUsrNORBENODetails.geTeamLeaderDSTCode.Properties
                TLCrepo.DataSource = loData.DefaultView
                TLCrepo.DisplayMember = "TeamName"
                TLCrepo.ValueMember = "OCIT_EMP_CODE"
                TLCrepo = Nothing
                loData.Dispose()
                loData = Nothing

                'TEAM LEADER AGENTCODE 
                lsQuery = String.Empty
                ' Only activated authorised franchisees are offered; TCODE holds "code/name" for
                ' display while the bare code is stored.
                lsQuery += " SELECT OCIAF_AF_CODE, OCIAF_AF_CODE || '/' || OCIAF_AF_NAME as TCODE "
                lsQuery += "FROM ONLINE_CCM_IEP_AUTHO_FRANCHISEE "
                lsQuery += "WHERE OCIAF_ACTIVATE = 1  "
                lsQuery += " ORDER BY OCIAF_AF_CODE"
                If glDCF = 1 Then
                    glPos = Rnd()
                    lsQuery += " " + glPos
                    CCMService.Common.Logger.WriteLog(LogCategory.Trace, "LoadScreen:" & lsQuery)
                    lsQuery = CCMService.Common.CommonCryptoEngine.EncryptSql(lsQuery, "SQL_KEY_PLACEHOLDER")
                End If
                loData = DBCon.GetData(lsQuery, glConnUser, glConnPassword, glConnServer(0), lsError, glDCF)
                Dim TLAC As RepositoryItemGridLookUpEdit = loUsrNORBENODetails.geTeamLeaderAgentCode.Properties
                TLAC.DataSource = loData.DefaultView
                TLAC.DisplayMember = "TCODE"
                TLAC.ValueMember = "OCIAF_AF_CODE"
                TLAC = Nothing
                loData.Dispose()
                loData = Nothing

                'FRANCHISEE
                lsQuery = String.Empty
                ' Only active franchisees are offered. The display column is aliased Agentcode
                ' even though it holds the combined code-and-name text.
                lsQuery += "SELECT OCIF_EMP_CODE,OCIF_EMP_CODE || ' / ' || OCIF_EMP_NAME as Agentcode "
                lsQuery += "FROM ONLINE_CCM_IEP_FRANCHISEE WHERE OCIF_ACTIVATE=1 ORDER BY OCIF_EMP_CODE "
                If glDCF = 1 Then
                    glPos = Rnd()
                    lsQuery += " " + glPos
                    CCMService.Common.Logger.WriteLog(LogCategory.Trace, "LoadScreen:" & lsQuery)
                    lsQuery = CCMService.Common.CommonCryptoEngine.EncryptSql(lsQuery, "SQL_KEY_PLACEHOLDER")
                End If
                loData = DBCon.GetData(lsQuery, glConnUser, glConnPassword, glConnServer(0), lsError, glDCF)
                loUsrNORBENODetails.geFranchiseeCode.Properties.DataSource = loData.DefaultView
                loUsrNORBENODetails.geFranchiseeCode.Properties.DisplayMember = "Agentcode"
                loUsrNORBENODetails.geFranchiseeCode.Properties.ValueMember = "OCIF_EMP_CODE"
                loData.Dispose()
                loData = Nothing

                'SOURCE BANK BRANCH
                lsQuery = String.Empty
                ' Only the branch text is selected, so it is both the display and the stored
                ' value. Without DISTINCT or GROUP BY, repeated branch texts each appear as their
                ' own row.
                lsQuery += "SELECT OCIBF_SOURCE_BANK_BRANCH "
                lsQuery += "FROM ONLINE_CCM_IEP_BANK_FRANCHISEE WHERE OCIBF_ACTIVATE=1  ORDER BY OCIBF_SOURCE_BANK_BRANCH "
                If glDCF = 1 Then
                    glPos = Rnd()
                    lsQuery += " " + glPos
                    CCMService.Common.Logger.WriteLog(LogCategory.Trace, "LoadScreen:" & lsQuery)
                    lsQuery = CCMService.Common.CommonCryptoEngine.EncryptSql(lsQuery, "SQL_KEY_PLACEHOLDER")
                End If
                loData = DBCon.GetData(lsQuery, glConnUser, glConnPassword, glConnServer(0), lsError, glDCF)
                Dim BR As RepositoryItemGridLookUpEdit = loUsrNORBENODetails.geSourceBankBranch.Properties
                BR.DataSource = loData.DefaultView
                BR.DisplayMember = "OCIBF_SOURCE_BANK_BRANCH"
                BR.ValueMember = "OCIBF_SOURCE_BANK_BRANCH"

                BR = Nothing
                loData.Dispose()
                loData = Nothing

                ' Payment modes with "Select" first; item indexes run from 0 to 5, ending with
                ' IMPS.
                With loUsrNORBENODetails.ccboPayMentMode.Properties.Items
                    .Clear()
                    Dim lblob30 As Integer = .Add("Select")
                    Dim lblob31 As Integer = .Add("ACH")
                    Dim lblob32 As Integer = .Add("Bulk")
                    Dim lblob33 As Integer = .Add("DD/QR")
                    .Add("Franchisee")
                    Dim lblob34 As Integer = .Add("IMPS")

                End With

                ' chkCon is filled here, before the document-proof grid assigns it as a column
                ' editor below. Each ImageComboBoxItem takes a description, a stored value (the
                ' same text here) and an image index from 0 to 2.
                With chkCon.Items
                    .Clear()
                    .AddRange(New Object() {
                    New DevExpress.XtraEditors.Controls.ImageComboBoxItem("Select", "Select", 0),
                    New DevExpress.XtraEditors.Controls.ImageComboBoxItem("Document 1", "Document 1", 1),
                    New DevExpress.XtraEditors.Controls.ImageComboBoxItem("Document 2", "Document 2", 2)})

                End With

                loData = Nothing
                lsQuery = String.Empty
                ' Only active document-proof types are fetched, in code order.
                lsQuery = "SELECT OCIDP_CODE, OCIDP_DESC FROM ONLINE_CCM_IEP_DOCU_PROOF "
                lsQuery += " WHERE OCIDP_ACTIVATE = 1 ORDER BY OCIDP_CODE "
                If glDCF = 1 Then
                    glPos = Rnd()
                    lsQuery += " " + glPos
                    CCMService.Common.Logger.WriteLog(LogCategory.Trace, "LoadScreen:" & lsQuery)
                    lsQuery = CCMService.Common.CommonCryptoEngine.EncryptSql(lsQuery, "AUTOUPDATEDROPDOWN")
                End If
                loData = DBCon.GetData(lsQuery, glConnUser, glConnPassword, glConnServer(0), lsError, glDCF)
                ' The grid gets the view, and its second column (Columns(1)) gets chkCon, only
                ' when rows exist. With no rows, the grid keeps whatever source it already had.
                If loData.Rows.Count > 0 Then
                    loUsrNORBENODetails.grConDocumentProof.DataSource = loData.DefaultView
                    loUsrNORBENODetails.grvwidbidocumentproof.Columns(1).ColumnEdit = chkCon
                End If
                loData.Dispose()
                loData = Nothing

                lsQuery = String.Empty
                ' The same document-proof query runs again so the RepProof lookup gets its own
                ' table.
                lsQuery = " SELECT OCIDP_CODE, OCIDP_DESC FROM ONLINE_CCM_IEP_DOCU_PROOF "
                lsQuery += " WHERE OCIDP_ACTIVATE = 1 ORDER BY OCIDP_CODE"
                If glDCF = 1 Then
                    glPos = Rnd()
                    lsQuery += " " + glPos
                    CCMService.Common.Logger.WriteLog(LogCategory.Trace, "LoadScreen:" & lsQuery)
                    lsQuery = CCMService.Common.CommonCryptoEngine.EncryptSql(lsQuery, "AUTOUPDATEDROPDOWN")
                End If
                loData = DBCon.GetData(lsQuery, glConnUser, glConnPassword, glConnServer(0), lsError, glDCF)
                Dim loRepositoryItemLookUpEdit_Code As RepositoryItemLookUpEdit = loUsrNORBENODetails.RepProof
                ' This editor is bound to the DataTable itself rather than its DefaultView, and
                ' the description is both shown and stored.
                loRepositoryItemLookUpEdit_Code.DataSource = loData
                loRepositoryItemLookUpEdit_Code.DisplayMember = "OCIDP_DESC"
                loRepositoryItemLookUpEdit_Code.ValueMember = "OCIDP_DESC"
                loData.Dispose()
                loData = Nothing
            End If
            ' This is a separate If, so it runs after either group branch, or on its own when the
            ' category matched neither.
            If glUserCategory = "INTERNAL" Then
                ' Uses the same Decimal 1/0 check mapping as the WCMS grid editors.
                Dim loRepositoryItemLookUpChkEdit1 As RepositoryItemCheckEdit = loUsrJVDetails.Repochkjrgchqbounce
                With loRepositoryItemLookUpChkEdit1
                    .ValueChecked = 1D
                    .ValueUnchecked = 0D
                    .ValueGrayed = 0D
                    .NullStyle = DevExpress.XtraEditors.Controls.StyleIndeterminate.Grayed
                    .NullText = 0D
                    .CheckStyle = DevExpress.XtraEditors.Controls.CheckStyles.Standard
                End With

                loData = Nothing
                lsQuery = String.Empty
                ' Only active JV series codes are fetched; the code is both the display and the
                ' value.
                lsQuery += " SELECT JVS_JVSERIES_CODE"
                lsQuery += " FROM ONLINE_CCM_JV_SERIES "
                lsQuery += " WHERE JVS_ACTIVATE=1"
                lsQuery += " ORDER BY JVS_JVSERIES_CODE"
                If glDCF = 1 Then
                    glPos = Rnd()
                    lsQuery += " " + glPos
                    CCMService.Common.Logger.WriteLog(LogCategory.Trace, "LoadScreen:" & lsQuery)
                    lsQuery = CCMService.Common.CommonCryptoEngine.EncryptSql(lsQuery, "AUTOUPDATEDROPDOWN")
                End If
                loData = DBCon.GetData(lsQuery, glConnUser, glConnPassword, glConnServer(0), lsError, glDCF)
                With loUsrJVDetails.geSchemeDescription.Properties
                    .DataSource = loData.DefaultView
                    .DisplayMember = "JVS_JVSERIES_CODE"
                    .ValueMember = "JVS_JVSERIES_CODE"
                End With
                loData.Dispose()
                loData = Nothing

                lsQuery = String.Empty
                ' Firm numbers are added as raw column values, not strings, so each item's type is
                ' whatever the data provider returns for DOO_FIRM_NO.
                lsQuery += " SELECT DOO_FIRM_NO"
                lsQuery += " FROM ONLINE_CCM_DOOR_FIRMNO "
                lsQuery += " WHERE DOO_ACTIVATE=1"
                lsQuery += " ORDER BY DOO_FIRM_NO"
                If glDCF = 1 Then
                    glPos = Rnd()
                    lsQuery += " " + glPos
                    CCMService.Common.Logger.WriteLog(LogCategory.Trace, "LoadScreen:" & lsQuery)
                    lsQuery = CCMService.Common.CommonCryptoEngine.EncryptSql(lsQuery, "SQL_KEY_PLACEHOLDER")
                End If
                loData = DBCon.GetData(lsQuery, glConnUser, glConnPassword, glConnServer(0), lsError, glDCF)
                With loUsrJVDetails.cboVelnedexFirmNumber.Properties
                    .Items.Clear()
                    ' On an empty table the loop runs zero times, leaving the list empty before
                    ' the selection below.
                    For i As Long = 0 To loData.Rows.Count - 1
                        .Items.Add(loData.Rows(i)("DOO_FIRM_NO"))
                    Next
                End With
                ' SelectedItem takes an item object, so this selects by the value 1 rather than by
                ' position, and it runs only after the list is filled.
                loUsrJVDetails.cboVelnedexFirmNumber.SelectedItem = 1
                loData.Dispose()
                loData = Nothing

                lsQuery = String.Empty
                lsQuery += " SELECT OJM_SERIES"
                lsQuery += " FROM ONLINE_CCM_JVMASTER "
                ' Series with a non-null OJM_CL_IO are grouped so each series appears once, sorted
                ' ascending. An empty result leaves the list cleared.
                lsQuery += " WHERE OJM_CL_IO IS NOT NULL"
                lsQuery += " GROUP BY OJM_SERIES"
                lsQuery += " ORDER BY OJM_SERIES"
                If glDCF = 1 Then
                    glPos = Rnd()
                    lsQuery += " " + glPos
                    CCMService.Common.Logger.WriteLog(LogCategory.Trace, "LoadScreen:" & lsQuery)
                    lsQuery = CCMService.Common.CommonCryptoEngine.EncryptSql(lsQuery, "SQL_KEY_PLACEHOLDER")
                End If
                loData = DBCon.GetData(lsQuery, glConnUser, glConnPassword, glConnServer(0), lsError, glDCF)
                With loUsrJVDetails.cboVelnedexJVSeries.Properties
                    .Items.Clear()
                    If loData.Rows.Count > 0 Then
                        For i As Long = 0 To loData.Rows.Count - 1
                            .Items.Add(loData.Rows(i)("OJM_SERIES"))
                        Next
                    End If
                    ' The table is disposed inside the With, after its values have been copied
                    ' into the items.
                    loData.Dispose()
                    loData = Nothing
                End With

                lsQuery = String.Empty
                ' Same MICR query as in the WCMS branch. Running it here gives internal users of
                ' any category the MICR lookup, and for internal WCMS users it replaces the
                ' earlier binding.
                lsQuery += "SELECT OJM_BNK_MCR_CODE, OJM_BNK_MCR_CODE || ' / ' || MAX(OJM_BNK_NAME) AS BANKNM "
                lsQuery += " FROM ONLINE_CCM_JVMASTER "
                lsQuery += " GROUP BY OJM_BNK_MCR_CODE "
                If glDCF = 1 Then
                    glPos = Rnd()
                    lsQuery += " " + glPos
                    CCMService.Common.Logger.WriteLog(LogCategory.Trace, "LoadScreen:" & lsQuery)
                    lsQuery = CCMService.Common.CommonCryptoEngine.EncryptSql(lsQuery, "SQL_KEY_PLACEHOLDER")
                End If
                loData = DBCon.GetData(lsQuery, glConnUser, glConnPassword, glConnServer(0), lsError, glDCF)
                Dim loJVrepo As RepositoryItemGridLookUpEdit = loUsrJVDetails.RepMICRCode
                loJVrepo.DataSource = loData.DefaultView
                loJVrepo.DisplayMember = "OJM_BNK_MCR_CODE"
                loJVrepo.ValueMember = "OJM_BNK_MCR_CODE"
                loData.Dispose()
            End If
        Catch ex As Exception
            ' Any failure in the steps above ends up here, and the controls already loaded keep
            ' their new contents.
            HandleException(ex, Nothing)
        End Try
    End Sub


End Class
