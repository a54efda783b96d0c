' Sets up the director grid on loUsrKRADetails: each named column gets a caption, width, field
' binding and in-place editor. Three columns are hidden unless a system setting equals "ALTALOR".
' If the grid has no rows yet, it builds one query and binds the result: a blank leading row
' joined by UNION ALL to up to two rows from Mod_Monkradetails. That query may be encrypted first,
' depending on ValEncrt. Afterwards it loads lookup sources and locks the Active column, and any
' exception is only logged.
Option Compare Text

Partial Class frmcdslholdermove
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Only the value "grvwkradirector" gets column setup and data loading. Any other value skips
    ''' straight to the lookup loading after the Select. The ByRef argument is never reassigned.
    ''' </summary>
    Public Sub setkragrid(ByRef lcgrvwname As String)
        Try
            Dim lcsql As String = ""
            Dim lcrowcountmsg As String = ""

            ' Because of Option Compare Text, this Select Case and the string comparisons below
            ' ignore case. So "GRVWKRADIRECTOR" also matches this Case.
            Select Case lcgrvwname
                Case "grvwkradirector"

                    ' Local alias for the view owned by loUsrKRADetails, and every column name
                    ' used below must exist in it. If one is missing, the following member access
                    ' fails and the Catch ends the method. The rest of the setup, the lookup
                    ' loading and the Active-column lock are then skipped.
                    Dim grvwkradirector As DevExpress.XtraGrid.Views.Grid.GridView = loUsrKRADetails.grvwkradirector
                    grvwkradirector.Columns("srno").Caption = "Sr.No."
                    grvwkradirector.Columns("srno").Width = 50
                    grvwkradirector.Columns("srno").ColumnEdit = RepoSLNo
                    grvwkradirector.Columns("srno").FieldName = "srno"
                    grvwkradirector.Columns("iskraActive").AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Default


                    grvwkradirector.Columns("iskraActive").Caption = "Active"
                    grvwkradirector.Columns("iskraActive").Width = 50
                    grvwkradirector.Columns("iskraActive").FieldName = "iskraActive"
                    grvwkradirector.Columns("iskraActive").ColumnEdit = Repositoryik
                    grvwkradirector.Columns("Krauid").AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Default

                    grvwkradirector.Columns("Krauid").Caption = "Pan No."
                    grvwkradirector.Columns("Krauid").Width = 75
                    grvwkradirector.Columns("Krauid").FieldName = "Krauid"
                    grvwkradirector.Columns("Krauid").ColumnEdit = repotxtkrapanno
                    grvwkradirector.Columns("Krauid").AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Default

                    grvwkradirector.Columns("krafirstname").Caption = "Name"
                    grvwkradirector.Columns("krafirstname").Width = 100
                    grvwkradirector.Columns("krafirstname").FieldName = "krafirstname"
                    grvwkradirector.Columns("krafirstname").ColumnEdit = repotxtkrauid
                    grvwkradirector.Columns("krafirstname").AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Default

                    grvwkradirector.Columns("KraEId").FieldName = "KraEId"
                    grvwkradirector.Columns("KraEId").Caption = "EncryptedId"
                    grvwkradirector.Columns("KraEId").Width = 100
                    grvwkradirector.Columns("KraEId").FieldName = "KraEId"
                    grvwkradirector.Columns("KraEId").ColumnEdit = repotxtkraeid
                    grvwkradirector.Columns("KraEId").AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Default


                    grvwkradirector.Columns("krapanstatus").Caption = "Pan Status"
                    grvwkradirector.Columns("krapanstatus").Width = 100
                    grvwkradirector.Columns("krapanstatus").ColumnEdit = repotxtkrapan
                    grvwkradirector.Columns("krapanstatus").FieldName = "krapanstatus"
                    grvwkradirector.Columns("krapanstatus").AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Default

                    grvwkradirector.Columns("AccountID").Caption = "AccountID"
                    grvwkradirector.Columns("AccountID").Width = 100
                    grvwkradirector.Columns("AccountID").FieldName = "AccountID"
                    grvwkradirector.Columns("AccountID").ColumnEdit = repotxtkrarefid
                    grvwkradirector.Columns("AccountID").AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Default

                    grvwkradirector.Columns("KraRefCode").Caption = "Ref.Code"
                    grvwkradirector.Columns("KraRefCode").Width = 100
                    grvwkradirector.Columns("KraRefCode").FieldName = "KraRefCode"
                    grvwkradirector.Columns("KraRefCode").ColumnEdit = repotxtkrarefcode
                    grvwkradirector.Columns("KraRefCode").AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Default

                    grvwkradirector.Columns("fatherName").Caption = "Father Name"
                    grvwkradirector.Columns("fatherName").Width = 100
                    grvwkradirector.Columns("fatherName").FieldName = "fatherName"
                    ' Unlike the other columns, this editor belongs to loUsrKRADetails rather than
                    ' to the form.
                    grvwkradirector.Columns("fatherName").ColumnEdit = loUsrKRADetails.repotxtkraname

                    grvwkradirector.Columns("fatherName").AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Default

                    grvwkradirector.Columns("Dob").Caption = "DOB"
                    grvwkradirector.Columns("Dob").Width = 75
                    grvwkradirector.Columns("Dob").FieldName = "Dob"
                    grvwkradirector.Columns("Dob").ColumnEdit = RepoDateka
                    grvwkradirector.Columns("Dob").AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Default

                    grvwkradirector.Columns("GenderName").Caption = "GenderName"
                    grvwkradirector.Columns("GenderName").Width = 75
                    grvwkradirector.Columns("GenderName").FieldName = "GenderName"
                    grvwkradirector.Columns("GenderName").ColumnEdit = RepoGenderka
                    grvwkradirector.Columns("GenderName").AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Default

                    ' GenderCode and pannopan only get their field binding here. Their caption,
                    ' width and editor are left as the view already has them.
                    grvwkradirector.Columns("GenderCode").FieldName = "GenderCode"

                    grvwkradirector.Columns("pannopan").FieldName = "pannopan"

                    grvwkradirector.Columns("kraisSidi").Caption = "SIDI"
                    grvwkradirector.Columns("kraisSidi").Width = 75
                    grvwkradirector.Columns("kraisSidi").FieldName = "kraisSidi"
                    grvwkradirector.Columns("kraisSidi").ColumnEdit = RepoCheckEdit

                    grvwkradirector.Columns("krAdd1Line1").Caption = "Add Line1"
                    grvwkradirector.Columns("krAdd1Line1").Width = 75
                    grvwkradirector.Columns("krAdd1Line1").FieldName = "krAdd1Line1"
                    grvwkradirector.Columns("krAdd1Line1").ColumnEdit = repotxtkraadd1

                    grvwkradirector.Columns("krAdd1Line2").Caption = "Add Line2"
                    grvwkradirector.Columns("krAdd1Line2").Width = 75
                    grvwkradirector.Columns("krAdd1Line2").FieldName = "krAdd1Line2"
                    grvwkradirector.Columns("krAdd1Line2").ColumnEdit = repotxtkraadd2


                    grvwkradirector.Columns("krAdd1Line3").Caption = "Add Line3"
                    grvwkradirector.Columns("krAdd1Line3").Width = 75
                    grvwkradirector.Columns("krAdd1Line3").FieldName = "krAdd1Line3"
                    grvwkradirector.Columns("krAdd1Line3").ColumnEdit = repotxtkraadd3


                    grvwkradirector.Columns("krCitycode").Caption = "City"
                    grvwkradirector.Columns("krCitycode").Width = 75
                    grvwkradirector.Columns("krCitycode").FieldName = "krCitycode"
                    grvwkradirector.Columns("krCitycode").ColumnEdit = repotxtkracity

                    grvwkradirector.Columns("krPIN").Caption = "Pin Code"
                    grvwkradirector.Columns("krPIN").Width = 75
                    grvwkradirector.Columns("krPIN").FieldName = "krPIN"
                    grvwkradirector.Columns("krPIN").ColumnEdit = repotxtkrapin

                    grvwkradirector.Columns("krStateCode").Caption = "State"
                    grvwkradirector.Columns("krStateCode").Width = 75
                    grvwkradirector.Columns("krStateCode").FieldName = "krStateCode"
                    grvwkradirector.Columns("krStateCode").ColumnEdit = Repotxtkrastate

                    grvwkradirector.Columns("krigovtnonCitizen").Caption = "Other State"
                    grvwkradirector.Columns("krigovtnonCitizen").Width = 75
                    grvwkradirector.Columns("krigovtnonCitizen").FieldName = "krigovtnonCitizen"
                    grvwkradirector.Columns("krigovtnonCitizen").ColumnEdit = repotxtkraotherstate

                    grvwkradirector.Columns("krIsstCountrycode").Caption = "Country"
                    grvwkradirector.Columns("krIsstCountrycode").Width = 75
                    grvwkradirector.Columns("krIsstCountrycode").FieldName = "krIsstCountrycode"
                    grvwkradirector.Columns("krIsstCountrycode").ColumnEdit = repotxtkracountry

                    ' AllowEdit stays in the row data but is never shown.
                    grvwkradirector.Columns("AllowEdit").FieldName = "AllowEdit"
                    grvwkradirector.Columns("AllowEdit").Visible = False

                    ' These four columns get only an editor. Their captions, widths and bindings
                    ' come from the view as designed.
                    grvwkradirector.Columns("krdesignation").ColumnEdit = repotxtkradesignation
                    grvwkradirector.Columns("kraEmailid").ColumnEdit = repotxtkraemailid
                    grvwkradirector.Columns("kramobileno").ColumnEdit = repotxtkramobileno
                    grvwkradirector.Columns("kranameasperpan").ColumnEdit = repotxtkranameasperpan


                    grvwkradirector.Columns("ChkRelKra").Caption = "ChkRelKra"
                    grvwkradirector.Columns("ChkRelKra").Width = 100
                    grvwkradirector.Columns("ChkRelKra").FieldName = "ChkRelKra"
                    grvwkradirector.Columns("ChkRelKra").ColumnEdit = repotxtkraRelId
                    grvwkradirector.Columns("ChkRelKra").AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Default

                    ' The comparison ignores case under Option Compare Text. When the setting
                    ' matches, these three columns keep whatever visibility the view already had;
                    ' they are never set visible here.
                    If ClsSysGeneratedSetting.mArrSettings(16) <> "ALTALOR" Then
                        grvwkradirector.Columns("ChkRelKra").Visible = False

                        grvwkradirector.Columns("AccountID").Visible = False
                        grvwkradirector.Columns("KraRefCode").Visible = False
                    End If

                    ' With auto width off, the fixed widths set above are used as given instead of
                    ' being stretched or shrunk to fit the grid.
                    grvwkradirector.OptionsView.ColumnAutoWidth = False

                    ' Data is loaded only while the view has no rows, so a repeat call on a
                    ' populated grid keeps its current data. If an earlier fetch gave nothing, the
                    ' next call tries again.
                    If grvwkradirector.RowCount = 0 Then

                        lcsql = ""
                        ' The first SELECT makes a single placeholder row with ColRowShift = 1,
                        ' iskraActive = 0 and every other column NULL. UNION ALL matches columns
                        ' by position, so both column lists must stay in the same order and count.
                        ' The result columns take their names from this first SELECT.
                        lcsql &= " 	SELECT  ColRowShift = Cast (1 as bit) ,NULL as MonKraId,NULL as DIRECTOR_MASTER_ID ,NULL as AcctInfoId,0 as iskraActive,NULL as Krauid ,NULL as KraEId,NULL as krafirstname ,NULL as krapanstatus , "
                        lcsql &= " 		NULL as AccountID , "
                        lcsql &= " 	  NULL as krafirstname ,  NULL as KraRefCode,  NULL as GenderName,   NULL as GenderCode,NULL as fatherName ,NULL as pannopan , "
                        lcsql &= " 	   NULL as krAdd1Line1   , "
                        lcsql &= " 	  NULL as krAdd1Line2   ,"
                        lcsql &= " 	   NULL as krAdd1Line3   ,  "
                        lcsql &= " 	 NULL  as krCitycode   ,   "
                        lcsql &= " 	  NULL as krPIN   , "
                        lcsql &= " 	   NULL as krStateCode   ,  "
                        lcsql &= " 	   NULL as krIsstCountrycode   ,  "
                        lcsql &= " 	   NULL as krigovtnonCitizen   ,"
                        lcsql &= " 	   NULL as AllowEdit   ,  "
                        lcsql &= " 	 NULL  as krdesignation   ,  "
                        lcsql &= " 	  NULL as kraEmailid   , "
                        lcsql &= " 	  NULL as kramobileno   ,   "
                        lcsql &= " 	   NULL AS kraisSidi  ,  "
                        lcsql &= " 	  NULL as kranameasperpan  ,  "
                        lcsql &= " 	 NULL   AS FolcrkraRelId ,  "
                        lcsql &= " 	NULL  AS ChkRelKra ,  "
                        lcsql &= " 	 NULL   AS AddressPerType     "
                        lcsql &= " 	 Union All      "
                        ' Real rows are marked ColRowShift = 0, which sets them apart from the
                        ' placeholder row. TOP (2) limits them to two, so a successful fetch
                        ' returns between one and three rows.
                        lcsql &= "   	 select top (2)   ColRowShift = Cast (0 as bit),  kra.MonKraId,kra.DIRECTOR_MASTER_ID,kra.AcctInfoId,kra.iskraActive,kra.Krauid,kra.KraEId,kra.krafirstname,kra.krapanstatus, kra.AccountID,  "
                        lcsql &= "   kra.krafirstname,kra.KraRefCode,    kra.GenderName ,    kra.GenderCode  , kra.fatherName ,kra.pannopan , "
                        lcsql &= "  kra.krAdd1Line1  ,  kra.krAdd1Line2   ,  kra.krAdd1Line3     ,"
                        lcsql &= " kra.krCitycode     , kra.krPIN   , kra.krStateCode    ,"
                        lcsql &= " kra.krIsstCountrycode    , kra.krigovtnonCitizen    ,"
                        lcsql &= " kra.AllowEdit     , kra.krdesignation     , kra.kraEmailid     ,"
                        lcsql &= " kra.kramobileno     , kra.kraisSidi     , kra.kranameasperpan     ,"
                        lcsql &= " kra.FolcrkraRelId , kra.ChkRelKra  , kra.AddressPerType  "
                        lcsql &= " from   [dbo].[Mod_Monkradetails]   kra "

                        ' The view is made editable before the data is bound. MakeReadOnly is
                        ' still applied to the same view after this block, whether or not data was
                        ' loaded.
                        grvwkradirector.OptionsBehavior.Editable = True

                        Dim dtkrajtdir As DataTable

                        ' When ValEncrt is "1", a Rnd() value such as 0.7055475 is appended after
                        ' a space. The query then ends "... kra 0.7055475". That text is stored in
                        ' mRndValue, so it remains readable after this method returns. The
                        ' extended query is then encrypted, and the same flag is passed to
                        ' FetchDataTable.
                        If ClsSysGeneratedSetting.ValEncrt = "1" Then
                            ClsSysGeneratedSetting.mRndValue = CStr(Rnd())
                            lcsql &= " " & ClsSysGeneratedSetting.mRndValue
                            ' The entry labelled "EncryptedQuery" holds the plain query. The entry
                            ' labelled "DecryptedQuery" holds the encrypted text returned by
                            ' EncryptSql.
                            CCMService.Common.Logger.WriteLog(CCMService.Common.LogCategory.Debug, "EncryptedQuery " & lcsql)
                            lcsql = CCMService.Common.CommonCryptoEngine.EncryptSql(lcsql, "<SQL_ENCRYPTION_KEY>")
                            CCMService.Common.Logger.WriteLog(CCMService.Common.LogCategory.Debug, "DecryptedQuery " & lcsql)

                        End If


                        ' Runs against the first entry of mArrConnection. lcrowcountmsg is passed
                        ' in but not read again in this method.
                        dtkrajtdir = ClsSqlFetchData.FetchDataTable(lcsql, mydbDb, mcnServerObject, mArrConnection(0), lcrowcountmsg, ClsSysGeneratedSetting.ValEncrt)


                        ' Binding happens only for a non-empty table, and the grid is bound to the
                        ' DefaultView. A fetch that returns Nothing or zero rows leaves the grid
                        ' unbound and skips oDataTableonlytext.
                        If dtkrajtdir IsNot Nothing Then
                            If dtkrajtdir.Rows.Count > 0 Then
                                loUsrKRADetails.grConkradirector.DataSource = dtkrajtdir.DefaultView
                                oDataTableonlytext()
                            End If
                        End If
                    End If

                    ' Called for this Case whether or not data was fetched, including when the
                    ' grid already had rows.
                    MakeReadOnly(loUsrKRADetails.grvwkradirector)

                    ' Clears only the local alias; the view itself stays on loUsrKRADetails.
                    grvwkradirector = Nothing


            End Select

            ' The lookup loading runs for every lcgrvwname value, matched or not. Each call passes
            ' a two-column id/text query with an empty where string, whereField "0" and empty
            ' whereText.
            Dim ldstr As String = ""
            Dim whereStr As String = ""
            Dim whereField As String = ""
            Dim whereText As String = ""

            ldstr = "Select krstateid,krstate from [dbo].WCM_krState"
            whereStr = ""
            whereField = "0"
            whereText = ""
            SetRepoGridLookupEdit(ldstr, whereStr, whereField, whereText)

            ldstr = "Select kraCityid,kraCity from [dbo].WCM_kraCity"
            whereStr = ""
            whereField = "0"
            whereText = ""
            SetRepoGridLookupEdit(ldstr, whereStr, whereField, whereText)

            ldstr = "Select kraCountryid,kraCountry from [dbo].WCM_kraCountry"
            whereStr = ""
            whereField = "0"
            whereText = ""
            SetRepoGridLookupEdit(ldstr, whereStr, whereField, whereText)

            ldstr = "Select krDesignationID,krdesignation from [dbo].Wcm_kraDesignation"
            whereStr = ""
            whereField = "0"
            whereText = ""
            SetRepoGridLookupEdit(ldstr, whereStr, whereField, whereText)

            ' The state query is sent again, matching the one at the start of this sequence.
            ldstr = "Select krstateid,krstate from [dbo].WCM_krState"
            whereStr = ""
            whereField = "0"
            whereText = ""
            SetRepoGridLookupEdit(ldstr, whereStr, whereField, whereText)

            ' Uses the view through loUsrKRADetails because the local alias is out of scope here.
            ' The Active column stays visible but cannot be edited, even though the view was made
            ' editable above. This runs for any lcgrvwname that reaches this point without an
            ' exception.
            loUsrKRADetails.grvwkradirector.Columns("iskraActive").OptionsColumn.AllowEdit = False


        Catch ex As Exception
            ' The exception is logged and not rethrown, so the caller gets no sign that setup
            ' stopped partway.
            LogError(ex, Nothing)
        End Try
    End Sub

End Class
