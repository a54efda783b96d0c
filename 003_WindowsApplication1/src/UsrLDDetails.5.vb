' Code-behind for the LD details tabs: Validated handlers move the LD tab control to a fixed page
' once a given editor is left, and HandleCreated handlers fill lookup editors from database
' queries. Each lookup is loaded only while its DataSource is Nothing, and leldbankname_GotFocus
' clears that source to force a reload for the firm currently chosen in leldfirmname. The
' bank-name and product lookups both read leldfirmname.EditValue, so a firm must be selected
' before they build their queries. The segment, row-number and global data objects are shared with
' the rest of the partial class.
Option Compare Text

Imports System.ComponentModel
Imports DevExpress.Utils
Imports DevExpress.Utils.Menu
Imports DevExpress.Utils.Svg
Imports DevExpress.XtraEditors
Imports DevExpress.XtraBars
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraLayout
Imports CCMService.Common
Imports LdSchil

Partial Public Class UsrLDDetails
    Inherits DevExpress.XtraEditors.XtraUserControl

    ''' <summary>
    ''' Layout group used as a tab target; ntxtldclientinterest_Validated switches tabpageLD to it.
    ''' </summary>
    Friend WithEvents tbpagecytevo As DevExpress.XtraLayout.LayoutControlGroup

#Region "Page 0 - Bank & Account Details"

    ''' <summary>
    ''' After this editor validates, the LD tab control moves to the page named here, carrying the
    ''' user on to the next group of fields; the small handlers below follow the same pattern.
    ''' </summary>
    Private Sub ctxtldbsewebx_Validated(sender As Object, e As EventArgs) Handles ctxtldbsewebx.Validated
        tabpageLD.SelectedTabPage = tablddetailsgenoptI
    End Sub

    Private Sub ctxtfinancialmarginac_Validated(sender As Object, e As EventArgs) Handles ctxtfinancialmarginac.Validated
        tabpageLD.SelectedTabPage = tablddetailsgenoptII
    End Sub

    Private Sub grconexchangerelatedsettings_Validated(sender As Object, e As EventArgs) Handles grconexchangerelatedsettings.Validated
        tabpageLD.SelectedTabPage = tablddetailsgenoptII
    End Sub

    Private Sub ntxtgraceperiod_Validated(sender As Object, e As EventArgs) Handles ntxtgraceperiod.Validated
        tabpageLD.SelectedTabPage = tablddetailsgenoptIII
    End Sub

    Private Sub chknbfctransfer_Validated(sender As Object, e As EventArgs) Handles chknbfctransfer.Validated
        tabpageLD.SelectedTabPage = tablddetailsgenoptIV
    End Sub

    Private Sub ntxtlimitfundingperscrip_Validated(sender As Object, e As EventArgs) Handles ntxtlimitfundingperscrip.Validated
        tabpageLD.SelectedTabPage = tablddetailsgenoptV
    End Sub

    ''' <summary>
    ''' Runs when the editor's window handle is created, so the lookup list is queried once per
    ''' control rather than on every open.
    ''' </summary>
    Private Sub leldonesideon_HandleCreated(sender As Object, e As EventArgs) Handles leldonesideon.HandleCreated
        Dim lsSql As String = String.Empty
        Dim lsErrorMsg As String = String.Empty

        Try

            With leldonesideon
                If .Properties.DataSource Is Nothing Then
                    lsSql += " SELECT ROW_NUMBER() OVER(ORDER BY value ) AS SrNo, {1}, {0} FROM ("
                    lsSql += " SELECT {0} ={1}"
                    lsSql += " UNION SELECT {0} ={1}"
                    lsSql += " )"
                    ' For segment 1 only, a random value is appended after a comment opener, the
                    ' plain query is logged, and the text is encrypted before FillGridView
                    ' receives it; other segments pass the query unchanged.
                    If ncurSegmentNo = 1 Then
                        nRowNumber = Rnd()
                        lsSql = lsSql & " /* " & nRowNumber
                        Logger.WriteLog(LogCategory.Info, "Query: " & lsSql)
                        lsSql = CommonCryptoEngine.EncryptSql(lsSql, "SQL_KEY_PLACEHOLDER")
                    End If
                    ' The returned table's DefaultView is bound, so the editor shows rows in the
                    ' view's current order.
                    .Properties.DataSource = objclsGlobal.FillGridView(lsSql, CDELPREF, CDELCEN, OraDBConnect(0), lsErrorMsg, ncurSegmentNo).DefaultView
                    .Properties.ShowPopupShadow = False
                    .Properties.SearchMode = SearchMode.AutoComplete
                    .Properties.Columns.Add(New LookUpColumnInfo("nameofone", 8, "nameofone"))
                    .Properties.DisplayMember = "nameofone"
                    .Properties.ValueMember = "nameofone"
                End If
            End With
        Catch ex As Exception
            ' Failures are shown to the user and swallowed, leaving DataSource Nothing so a later
            ' call can try again.
            MsgboxStyle(ex, Nothing)
        End Try
    End Sub

    Private Sub leldonesideon_Validated(sender As Object, e As EventArgs) Handles leldonesideon.Validated
        tabpageLD.SelectedTabPage = tablddetailsderandGenVI
    End Sub

    Private Sub grconldproductinformation_Validated(sender As Object, e As EventArgs) Handles grconldproductinformation.Validated
        tabpageLD.SelectedTabPage = tabldbasicdetailsII
    End Sub

    Private Sub grConldnristatus_Validated(sender As Object, e As EventArgs) Handles grConldnristatus.Validated
        tabpageLD.SelectedTabPage = tabpageldbasicdetailsIII
    End Sub

    Private Sub ctxtldbccemailaddress_Validated(sender As Object, e As EventArgs) Handles ctxtldbccemailaddress.Validated
        Dim loCommonFunctions As LDcommonFunctions

        Try
            ' With no company selected, nothing is checked, masked or copied, and the tab page
            ' stays where it is.
            If objfrmclientmstrnew.SelectedCompany = "" Then Exit Sub

            Try
                ' Text that already contains an asterisk is taken as masked, so a second
                ' validation does not check or mask the masked form again.
                If sender.Text.IndexOf("*") < 0 Then
                    loCommonFunctions = New LDcommonFunctions
                    ' A blank address exits before masking, copying or the tab switch.
                    If sender.EditValue.Trim = "" Then Exit Sub
                    ' A rejected address returns focus to the editor and leaves without switching
                    ' pages.
                    If Not loCommonFunctions.LD_EmailCheck(sender.Text, True) Then
                        sender.Focus()
                        loCommonFunctions = Nothing
                        Exit Sub
                    End If
                    ' The unmasked address is kept in AccessibleDescription before Text is
                    ' replaced by its masked form, so the real value survives masking.
                    sender.Properties.AccessibleDescription = sender.Text
                    sender.Text = MaskValue("EMAIL", sender.Properties.AccessibleDescription)
                End If
            Catch ex As Exception
                MsgboxStyle(ex, Nothing)
                Exit Sub
            End Try

            ' For company ids 3 and 7, both the masked text and the real address go to the CDSL
            ' editor padded to 49 characters; a 6-character address gains 43 trailing spaces.
            If nCurCompanyId = 3 Or nCurCompanyId = 7 Then
                objfrmclientmstrnew.loUsrCDSLDetails.ctxtcdslbccemailaddr.Text = ctxtldbccemailaddress.Text.PadRight(49)
                objfrmclientmstrnew.loUsrCDSLDetails.ctxtcdslbccemailaddr.Properties.AccessibleDescription = ctxtldbccemailaddress.Properties.AccessibleDescription.PadRight(49)
            End If

            tabpageLD.SelectedTabPage = tabpageldbasicdetailsIII

        Catch ex As Exception
            MsgboxStyle(ex, Nothing)
        End Try
    End Sub

    Private Sub ntxtldclientinterest_Validated(sender As Object, e As EventArgs) Handles ntxtldclientinterest.Validated
        tabpageLD.SelectedTabPage = tbpagecytevo
    End Sub

    Private Sub leldbankname_GotFocus(sender As Object, e As EventArgs) Handles leldbankname.GotFocus

        Try
            Dim lsCondition As String
            If objfrmclientmstrnew.SelectedCompany = "" Then Exit Sub
            ' Clearing DataSource lets the HandleCreated guard pass, so the call below requeries
            ' banks for the firm selected now rather than an earlier one.
            leldbankname.Properties.DataSource = Nothing
            leldbankname_HandleCreated(sender, e)
            lsCondition = ""
            ' Passes the position filter, the selected firm, the column name and an empty
            ' condition to the parent form's repository lookup setup.
            objfrmclientmstrnew.SetRepoGridLookupEdit("POSITION=1", leldfirmname.EditValue.ToString, "ABBVOFONE", lsCondition)

        Catch ex As Exception
            MsgboxStyle(ex, Nothing)
        End Try

    End Sub

    ''' <summary>
    ''' e is optional so GotFocus can also call this routine directly to rebuild the list.
    ''' </summary>
    Private Sub leldbankname_HandleCreated(sender As Object, Optional e As EventArgs = Nothing) Handles leldbankname.HandleCreated
        Dim lsSql As String = String.Empty
        Dim lsErrorMsg As String = String.Empty

        Try

            With leldbankname
                If .Properties.DataSource Is Nothing Then
                    lsSql = String.Empty
                    lsSql += " SELECT DISTINCT bankname as BankName, bankid As BANKID"
                    lsSql += " FROM CUSTODIANMASTER "
                    lsSql += " WHERE POSITION=1"
                    ' Single quotes in the firm name are doubled for the SQL literal, so O'Neil
                    ' becomes O''Neil.
                    lsSql = lsSql & " AND NAMEOFONE='" & leldfirmname.EditValue.ToString.Replace("'", "''") & "'"
                    ' Keeps only rows whose effective range includes the current database date.
                    lsSql += " AND EFFFROM<=SYSDATE AND EFFTO>=SYSDATE"
                    Dim dt_ As New DataTable

                    If ncurSegmentNo = 1 Then
                        nRowNumber = Rnd()
                        lsSql = lsSql & " /* " & nRowNumber
                        Logger.WriteLog(LogCategory.Info, "Query: " & lsSql)
                        lsSql = CommonCryptoEngine.EncryptSql(lsSql, "SQL_KEY_PLACEHOLDER")
                    End If
                    .Properties.DataSource = objclsGlobal.FillGridView(lsSql, CDELPREF, CDELCEN, OraDBConnect(0), lsErrorMsg, ncurSegmentNo).DefaultView

                    ' Columns are added only once, because the GotFocus reload runs this routine
                    ' again on the same editor.
                    If .Properties.Columns.Count = 0 Then
                        Dim lu = .Properties.Columns.Add(New LookUpColumnInfo("BankName", 30, "Bank Name"))
                        .Properties.Columns.Add(New LookUpColumnInfo("BANKID", 10, "BankID"))
                    End If
                    ' The list shows the bank name while the editor's value is the bank id.
                    .Properties.DisplayMember = "BankName"
                    .Properties.ValueMember = "BANKID"
                    .Properties.SearchMode = SearchMode.AutoComplete

                End If
            End With
        Catch ex As Exception
            MsgboxStyle(ex, Nothing)
        End Try
    End Sub

    Private Sub leldbankproddesc_HandleCreated(sender As Object, e As EventArgs) Handles leldbankproddesc.HandleCreated
        Dim lsSql As String = String.Empty
        Dim lsErrorMsg As String = String.Empty

        Try
            With leldbankproddesc
                If .Properties.DataSource Is Nothing Then
                    lsSql += " SELECT DISTINCT BANKPRODCODE,PRODUCTDESC"
                    lsSql += " FROM CUSTODIANMASTER"
                    ' Filters on the firm name but not on POSITION, unlike the bank-name query.
                    lsSql = lsSql & " WHERE NAMEOFONE='" & leldfirmname.EditValue.ToString.Replace("'", "''") & "'"
                    lsSql += " AND EFFFROM<=SYSDATE AND EFFTO>=SYSDATE"
                    If ncurSegmentNo = 1 Then
                        nRowNumber = Rnd()
                        lsSql = lsSql & " /* " & nRowNumber
                        Logger.WriteLog(LogCategory.Info, "Query: " & lsSql)
                        lsSql = CommonCryptoEngine.EncryptSql(lsSql, "SQL_KEY_PLACEHOLDER")
                    End If
                    ' Columns are created here before the data is bound, whereas the bank-name
                    ' lookup binds first.
                    If .Properties.Columns.Count = 0 Then
                        Dim lu1 = .Properties.Columns.Add(New LookUpColumnInfo("PRODUCTDESC", 20, "Product Description"))
                        Dim lu2 = .Properties.Columns.Add(New LookUpColumnInfo("BANKPRODCODE", 10, "Product Code"))
                    End If
                    .Properties.DataSource = objclsGlobal.FillGridView(lsSql, CDELPREF, CDELCEN, OraDBConnect(0), lsErrorMsg, ncurSegmentNo).DefaultView
                    .Properties.ShowPopupShadow = False
                    .Properties.SearchMode = SearchMode.AutoComplete
                    .Properties.DisplayMember = "PRODUCTDESC"
                    .Properties.ValueMember = "BANKPRODCODE"
                    ' The code column is hidden, so users pick by description while EditValue
                    ' holds the product code.
                    .Properties.Columns("BANKPRODCODE").Visible = False
                End If
            End With
        Catch ex As Exception
            MsgboxStyle(ex, Nothing)
        End Try
    End Sub

#End Region

End Class
