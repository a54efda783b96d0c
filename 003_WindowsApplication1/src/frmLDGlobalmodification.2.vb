' Fills two DevExpress LookUpEdit drop-downs on the global-modification form: one with firm
' numbers and names, one with column names drawn from a chosen set of tables. Each loader builds
' SQL text, and when SystemName is "CCM" it appends a separator and a random suffix, logs the
' text, and passes it through CommonCryptoEngine.EncryptSql. It then hands the text to
' A_DBConRela.ClientSearch along with the shared clientlevel, CorpType and SearchUsers(0) values.
' Both loaders write the shared SearchText field and report failures through ShowError. Option
' Compare Text makes every string "=" below case-insensitive.
Option Compare Text
Imports System.ServiceModel
Imports DevExpress.XtraEditors
Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports DevExpress.XtraEditors.DXErrorProvider
Imports TORVEDOR.DBConnector
Imports TORVEDOR.Common
Imports TORVEDOR.ListControlHelper
Imports DevExpress.XtraEditors.Repository
Imports CCMService.Common.Logger
Imports CCMService.Common
Imports TORVEDOR
Imports TORVEDOR.comm
Partial Public Class frmLDGlobalmodification
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Loads the firm list once, when the control's window handle is created; a later handle
    ''' re-creation leaves an existing data source alone.
    ''' </summary>
    Private Sub leldfirmname_HandleCreated(sender As Object, e As EventArgs) Handles leldfirmname.HandleCreated
        Dim size As String = ""
        Dim noUse As String = ""
        Try
            ' Only an unbound control is loaded, so a list set elsewhere is not replaced.
            If leldfirmname.Properties.DataSource Is Nothing Then
                ' LoginUser(16) picks the first branch of the query. With "1" it is a single 'ALL'
                ' row selected from dual; any other value reads frfirmno and frfirmname from
                ' ldcfirm. Both branches produce the same three columns: FRFIRMNO, FRFIRMNAME and
                ' a constant TotalCount of -999.
                If LoginUser(16) = "1" Then
                    size = ""
                    size &= " SELECT 'ALL' as FRFIRMNO, 'ALL' AS FRFIRMNAME, -999 as TotalCount from dual "
                    size &= " union"
                Else
                    size = ""
                    size = " select frfirmno, frfirmname,-999 as TotalCount from ldcfirm "
                    size &= " union"
                End If
                ' Under Option Compare Text, "ccm" also matches. Other systems send the SQL text
                ' unchanged.
                If SystemName = "CCM" Then
                    ' Rnd supplies a different suffix each call, so the text given to EncryptSql
                    ' changes even when the query is the same. It also overwrites the shared
                    ' SearchText field.
                    SearchText = CStr(Rnd())
                    size = size & "<NONCE_SEPARATOR>" & SearchText
                    Logger.WriteLog(LogCategory.HighLevelOperation, "Before Encrypt:" & size)
                    size = CommonCryptoEngine.EncryptSql(size, "<ENCRYPTION_KEY>")
                    Logger.WriteLog(LogCategory.HighLevelOperation, "After Encrypt:" & size)
                End If
                ' ClientSearch returns a table whose DefaultView becomes the data source. noUse is
                ' passed only to fill the argument list; its value is not read afterwards.
                leldfirmname.Properties.DataSource = A_DBConRela.ClientSearch(size, clientlevel, CorpType, SearchUsers(0), noUse, SystemName).DefaultView
                With leldfirmname.Properties
                    .SearchMode = DevExpress.XtraEditors.Controls.SearchMode.AutoComplete
                    .ShowDropDown = DevExpress.XtraEditors.Controls.ShowDropDown.Never
                    .ShowPopupShadow = False
                    ' Columns are added only when none exist, so a second load does not duplicate
                    ' them.
                    If .Columns.Count = 0 Then
                        .Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("FRFIRMNAME", 20, "Name"))
                        .Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("FRFIRMNO", 10, "Id"))
                    End If
                    .DisplayMember = "FRFIRMNAME"
                    .ValueMember = "FRFIRMNO"
                    ' FRFIRMNO stays the ValueMember but is hidden, so the popup shows names only
                    ' while EditValue holds the firm number.
                    .Columns("FRFIRMNO").Visible = False
                End With
            End If
        Catch ex As Exception
            ' Any failure in building, encrypting or querying is shown to the user, and the
            ' control is left without a data source.
            ShowError(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' Rebuilds the field drop-down from ALL_TAB_COLUMNS. The table list depends on the current
    ''' cboOption text and on LoginUser(16), so it should be called again whenever either changes.
    ''' </summary>
    Private Sub LoadleFieldList()
        ' Clearing the source first makes the following check always pass, so every call
        ' re-queries instead of keeping the previous list.
        leFieldList.Properties.DataSource = Nothing
        Dim size As String = ""
        Dim noUse As String = ""
        Try
            If leFieldList.Properties.DataSource Is Nothing Then
                size = ""
                ' DISTINCT collapses a column name found in several tables into one row.
                ' '{DBUSER}' is sent as written inside the query text.
                size &= " SELECT distinct COLUMN_NAME, COLUMN_NAME from ALL_TAB_COLUMNS where owner  = '{DBUSER}'"
                size &= " AND table_name in("
                ' Extra tables are added only for this cboOption value. The comparison uses the
                ' trimmed text.
                If cboOption.Text.Trim() = "劳动合同" Then
                    size &= " <TABLE_LIST_01>"
                    size &= " <TABLE_LIST_02>"
                    size &= " <TABLE_LIST_03>"
                End If
                size &= " <TABLE_LIST_04>"
                size &= " <TABLE_LIST_05>"
                size &= " <TABLE_LIST_06>"
                size &= " <TABLE_LIST_07>"
                size &= " <TABLE_LIST_08>"
                size &= " <TABLE_LIST_09>"
                size &= " <TABLE_LIST_10>"
                size &= " <TABLE_LIST_11>"
                size &= " <TABLE_LIST_12>"
                size &= " <TABLE_LIST_13>"
                ' A further block of tables is included only when LoginUser(16) equals "2015".
                If LoginUser(16) = "2015" Then
                    size &= " <TABLE_LIST_14>"
                    size &= " <TABLE_LIST_15>"
                    size &= " <TABLE_LIST_16>"
                    size &= " <TABLE_LIST_17>"
                    size &= " <TABLE_LIST_18>"
                    size &= " <TABLE_LIST_19>"
                    size &= " <TABLE_LIST_20>"
                    size &= " <TABLE_LIST_21>"
                    size &= " <TABLE_LIST_22>"
                    size &= " <TABLE_LIST_23>"
                    size &= " <TABLE_LIST_24>"
                    size &= " <TABLE_LIST_25>"
                    size &= " <TABLE_LIST_26>"
                    size &= " <TABLE_LIST_27>"
                    size &= " <TABLE_LIST_28>"
                    size &= " <TABLE_LIST_29>"
                    size &= " <TABLE_LIST_30>"
                    size &= " <TABLE_LIST_31>"
                    size &= " <TABLE_LIST_32>"
                    size &= " <TABLE_LIST_33>"
                    size &= " <TABLE_LIST_34>"
                    size &= " <TABLE_LIST_35>"
                    size &= " <TABLE_LIST_36>"
                End If
                size &= " <TABLE_LIST_37>"
                ' This option adds its own block here and a second block further down.
                If cboOption.Text.Trim() = "<OPTION_B>" Then
                    size &= " <TABLE_LIST_01>"
                    size &= " <TABLE_LIST_38>"
                    size &= " <TABLE_LIST_39>"
                    size &= " <TABLE_LIST_40>"
                    size &= " <TABLE_LIST_41>"
                    size &= " <TABLE_LIST_42>"
                    size &= " <TABLE_LIST_43>"
                    size &= " <TABLE_LIST_44>"
                    size &= " <TABLE_LIST_45>"
                    size &= " <TABLE_LIST_46>"
                    size &= " <TABLE_LIST_47>"
                    size &= " <TABLE_LIST_48>"
                    size &= " <TABLE_LIST_49>"
                    size &= " <TABLE_LIST_50>"
                    size &= " <TABLE_LIST_51>"
                End If
                ' This option contributes just two entries.
                If cboOption.Text.Trim() = "<OPTION_C>" Then
                    size &= " <TABLE_LIST_44>"
                    size &= " <TABLE_LIST_52>"
                End If
                size &= " <TABLE_LIST_53>"
                size &= " <TABLE_LIST_54>"
                size &= " <TABLE_LIST_55>"
                size &= " <TABLE_LIST_56>"
                size &= " <TABLE_LIST_57>"
                size &= " <TABLE_LIST_58>"
                size &= " <TABLE_LIST_59>"
                If cboOption.Text.Trim() = "<OPTION_B>" Then
                    size &= " <TABLE_LIST_60>"
                    size &= " <TABLE_LIST_61>"
                    size &= " <TABLE_LIST_62>"
                End If
                size &= " <TABLE_LIST_63>"
                size &= " <TABLE_LIST_64>"
                size &= " <TABLE_LIST_65>"
                size &= " <TABLE_LIST_66>"
                size &= " <TABLE_LIST_67>"
                size &= " <TABLE_LIST_68>"
                size &= " <TABLE_LIST_69>"
                size &= " <TABLE_LIST_70>"
                size &= " <TABLE_LIST_71>"
                size &= " <TABLE_LIST_72>"
                size &= " <TABLE_LIST_73>"
                size &= " <TABLE_LIST_74>"
                size &= " <TABLE_LIST_75>"
                size &= " <TABLE_LIST_76>"
                size &= " <TABLE_LIST_77>"
                size &= " <TABLE_LIST_78>"
                size &= " <TABLE_LIST_79>"
                size &= " <TABLE_LIST_80>"
                size &= " <TABLE_LIST_81>"
                size &= " <TABLE_LIST_82>"
                size &= " <TABLE_LIST_83>"
                size &= " <TABLE_LIST_84>"
                size &= " <TABLE_LIST_85>"
                size &= " <TABLE_LIST_86>"
                size &= " <TABLE_LIST_87>"
                size &= " <TABLE_LIST_88>"
                size &= " <TABLE_LIST_89>"
                size &= " <TABLE_LIST_90>"
                size &= " <TABLE_LIST_91>"
                size &= " <TABLE_LIST_92>"
                size &= " <TABLE_LIST_93>"
                size &= " <TABLE_LIST_94>"
                size &= " <TABLE_LIST_95>"
                size &= " <TABLE_LIST_96>"
                size &= " <TABLE_LIST_97>"
                size &= " <TABLE_LIST_98>"
                size &= " <TABLE_LIST_99>"
                size &= " <TABLE_LIST_100>"
                size &= " <TABLE_LIST_101>"
                size &= " <TABLE_LIST_102>"
                size &= " <TABLE_LIST_103>"
                size &= " <TABLE_LIST_104>"
                size &= " <TABLE_LIST_105>"
                size &= " <TABLE_LIST_106>"
                size &= " <TABLE_LIST_107>"
                size &= " <TABLE_LIST_108>"
                size &= " <TABLE_LIST_109>"
                size &= " <TABLE_LIST_110>"
                size &= " <TABLE_LIST_111>"
                size &= " <TABLE_LIST_112>"
                ' Same CCM-only suffix, logging and encryption step as the firm list.
                If SystemName = "CCM" Then
                    SearchText = CStr(Rnd())
                    size = size & "<NONCE_SEPARATOR>" & SearchText
                    Logger.WriteLog(LogCategory.HighLevelOperation, "Before Encrypt:" & size)
                    size = CommonCryptoEngine.EncryptSql(size, "<ENCRYPTION_KEY>")
                    Logger.WriteLog(LogCategory.HighLevelOperation, "After Encrypt:" & size)
                End If
                With leFieldList.Properties
                    ' The data source is bound before the display settings, so the columns below
                    ' are configured against the new view.
                    .DataSource = A_DBConRela.ClientSearch(size, clientlevel, CorpType, SearchUsers(0), noUse, SystemName).DefaultView
                    .SearchMode = DevExpress.XtraEditors.Controls.SearchMode.AutoComplete
                    .ShowDropDown = DevExpress.XtraEditors.Controls.ShowDropDown.Never
                    .ShowPopupShadow = False
                    ' Both lookup columns are bound to COLUMN_NAME, since that is the only field
                    ' name the query returns. Display and value are therefore the same string.
                    If .Columns.Count = 0 Then
                        .Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("COLUMN_NAME", 20, "Id"))
                        .Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("COLUMN_NAME", 10, "Name"))
                    End If
                    .DisplayMember = "COLUMN_NAME"
                    .ValueMember = "COLUMN_NAME"
                    ' Hides the column found under the COLUMN_NAME field name, so the popup does
                    ' not show the name twice.
                    .Columns("COLUMN_NAME").Visible = False
                End With
            End If
        Catch ex As Exception
            ' On failure the data source stays Nothing, because it was cleared at the start of the
            ' method.
            ShowError(ex, Me)
        End Try
    End Sub

End Class
