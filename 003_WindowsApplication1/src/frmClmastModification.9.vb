' Attaches drop-down editors to columns of the grvwkradirector grid view inside
' lousrOtherDetails2, picking which editor to build from the repository name given to
' SetRepoGridLookupEdit. Three cases load rows through funpopulate_dt into a new
' RepositoryItemGridLookUpEdit. The other two fill the form's shared combo-box fields with fixed
' items. When gCompNm is "CCM", each query gets a random suffix and is encrypted before it runs,
' and both texts go to the debug log. Option Compare Text makes every string comparison here
' case-insensitive, so "relationship" or "ccm" match the same cases as "Relationship" or "CCM".
Option Compare Text
Imports System.Data
Imports DevExpress.LookAndFeel.DesignService
Imports DevExpress.Office.Utils
Imports DevExpress.Pdf
Imports DevExpress.Utils.DPI
Imports DevExpress.Utils.Extensions
Imports DevExpress.XtraBars.Docking2010
Imports DevExpress.XtraBars.Docking2010.ViewInfo
Imports DevExpress.XtraCharts
Imports DevExpress.XtraDiagram.Base
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraGrid.Views.Grid.ViewInfo
Imports DevExpress.XtraLayout
Imports DevExpress.XtraLayout.Customization
Imports DevExpress.XtraRichEdit.Model
Imports DevExpress.XtraSpellChecker.Forms
Imports DevExpress.XtraSplashScreen
Imports DevExpress.XtraVerticalGrid.ViewInfo
Imports DevExpress.XtraWaitForm
Imports FileHelpers
Imports Microsoft.VisualBasic.Logging
Imports WindowsApplication1.DbUse.clsDBFunctions
Imports DevExpress.Utils
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Views.Base
Imports CCMService.Entity
Imports CCMService.Common
Partial Public Class frmClmastModification
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Shared combo-box repository for the second case of SetRepoGridLookupEdit, reused on every
    ''' call. It must already hold an instance, because the method configures it through With and
    ''' never creates it.
    ''' </summary>
    Friend RepositoryItemComboBox12Consent As DevExpress.XtraEditors.Repository.RepositoryItemComboBox
    ''' <summary>
    ''' Shared combo-box repository for the third case, placed on the grid's second column. It needs
    ''' an instance before that case runs, just like the field above.
    ''' </summary>
    Friend RepositoryItemComboBox13 As DevExpress.XtraEditors.Repository.RepositoryItemComboBox

    ''' <summary>
    ''' Runs at most one Select Case branch. A name matching no case leaves the grid untouched. The
    ''' firm-code and multifirm arguments are not read by any branch.
    ''' </summary>
    Public Sub SetRepoGridLookupEdit(ByRef Repositoryname As String, ByRef lcfirmcode As String, ByRef lccalledfromMultifirm As String)
        Dim ltmprepo1 As DataTable
        Dim lquery As String = ""
        Dim lRepoID As String = ""
        Dim lgidsrch As String = ""
        Dim litb1 As Integer = 0

        ' These lookup repositories are created new on each call, so each call hands the grid a
        ' separate editor object rather than reconfiguring an old one.
        Dim gridcolubank As New RepositoryItemGridLookUpEdit
        Dim gridcolufirm As New RepositoryItemGridLookUpEdit
        Dim repgridRelationship As New RepositoryItemGridLookUpEdit

        Try
            Select Case Repositoryname
                Case "Relationship"
                    lquery = ""
                    lquery = "Select distinct RDESC from relmast where rstatus <> 'C' Order by 1 "
                    If gCompNm = "CCM" Then
                        ' Rnd returns a value in [0, 1), which is stored in the global gCmpID and
                        ' appended to the query text before CommonCryptoEngine.EncryptSql
                        ' transforms it.
                        gCmpID = Rnd()
                        lquery += " And '" & gCmpID
                        Logger.WriteLog(LogCategory.Debug, "Encry SQL " & lquery)
                        lquery = CommonCryptoEngine.EncryptSql(lquery, "<SQL_ENCRYPTION_KEY>")
                        Logger.WriteLog(LogCategory.Debug, "Encry SQL2 " & lquery)
                    End If
                    ' Runs the query against gServer with gUid and the first element of gPwd.
                    ' lRepoID is still an empty string at this point.
                    ltmprepo1 = funpopulate_dt(lquery, gServer, gUid, gPwd(0), lRepoID, gCompNm)
                    ' If the query yields Nothing or zero rows, the column keeps whatever editor
                    ' it already had.
                    If Not ltmprepo1 Is Nothing Then
                        If ltmprepo1.Rows.Count > 0 Then


                            With repgridRelationship
                                ' Clearing DataSource first detaches any earlier binding before
                                ' the new view is assigned.
                                .DataSource = Nothing
                                .DataSource = ltmprepo1.DefaultView
                                .DisplayMember = "RDESC"
                                ' Display and value use the same column, so the grid cell stores
                                ' the description text itself.
                                .ValueMember = "RDESC"
                                .AutoHeight = False
                                .AutoComplete = True
                                .ImmediatePopup = True
                                ' Space closes the popup, and HideTextEditor stops free typing so
                                ' only listed values can be picked.
                                .CloseUpKey = New KeyShortcut(Keys.Space)
                                .TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.HideTextEditor
                                .NullText = ""
                            End With
                            ' Looks the column up by field name. If RDESC is not a column of the
                            ' view, the failure lands in the Catch block.
                            lousrOtherDetails2.grvwkradirector.Columns("RDESC").ColumnEdit = repgridRelationship

                        End If
                    End If
                    ' Drops only the local reference. The grid editor still holds the table's
                    ' DefaultView through DataSource.
                    ltmprepo1 = Nothing

                Case "<repository 2>"
                    With RepositoryItemComboBox12Consent
                        ' Clearing first keeps repeated calls from stacking duplicate items in the
                        ' shared repository.
                        .Items.Clear()
                        .Items.AddRange(New Object() {New ImageComboBoxItem("CCM", "CCM", 0)})
                        .CloseUpKey = New KeyShortcut(Keys.Space)
                        .TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.HideTextEditor
                        .NullText = ""
                    End With
                    ' Uses column index 0 rather than a field name, so reordering the view's
                    ' columns changes which column gets this editor.
                    lousrOtherDetails2.grvwkradirector.Columns(0).ColumnEdit = RepositoryItemComboBox12Consent

                Case "<repository 3>"
                    With RepositoryItemComboBox13
                        .Items.Clear()
                        ' Each ImageComboBoxItem takes a description, a value and an image index.
                        ' The image indexes repeat in the pattern 0, 1, 3.
                        .Items.AddRange(New Object() {New ImageComboBoxItem("CCM", "CCM", 0), _
                                                      New ImageComboBoxItem("<option 2>", "<option 2>", 1), _
                                                      New ImageComboBoxItem("<option 3>", "<option 3>", 3), _
                                                      New ImageComboBoxItem("<option 4>", "<option 4>", 0), _
                                                      New ImageComboBoxItem("<option 5>", "<option 5>", 1), _
                                                      New ImageComboBoxItem("<option 6>", "<option 6>", 3), _
                                                      New ImageComboBoxItem("<option 7>", "<option 7>", 0), _
                                                      New ImageComboBoxItem("<option 8>", "<option 8>", 1), _
                                                      New ImageComboBoxItem("<option 9>", "<option 9>", 3), _
                                                      New ImageComboBoxItem("<option 10>", "<option 10>", 0), _
                                                      New ImageComboBoxItem("<option 11>", "<option 11>", 1), _
                                                      New ImageComboBoxItem("<option 12>", "<option 12>", 3)})
                        .CloseUpKey = New KeyShortcut(Keys.Space)
                        .TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.HideTextEditor
                        .NullText = ""
                    End With
                    ' Index 1 is the view's second column, whatever field it holds.
                    lousrOtherDetails2.grvwkradirector.Columns(1).ColumnEdit = RepositoryItemComboBox13

                Case "<repository 4>"
                    lquery = ""
                    lquery += "<repository 4 query part 1>"
                    lquery += "<repository 4 query part 2>"
                    If gCompNm = "CCM" Then
                        gCmpID = Rnd()
                        lquery += " And '" & gCmpID
                        Logger.WriteLog(LogCategory.Debug, "Encry SQL " & lquery)
                        lquery = CommonCryptoEngine.EncryptSql(lquery, "<SQL_ENCRYPTION_KEY>")
                        Logger.WriteLog(LogCategory.Debug, "Encry SQL2 " & lquery)
                    End If
                    ' Same load-and-bind steps as the Relationship case, but the display and value
                    ' columns come from this case's query.
                    ltmprepo1 = funpopulate_dt(lquery, gServer, gUid, gPwd(0), lRepoID, gCompNm)
                    If Not ltmprepo1 Is Nothing Then
                        If ltmprepo1.Rows.Count > 0 Then
                            With gridcolubank
                                .DataSource = Nothing
                                .DataSource = ltmprepo1.DefaultView
                                .DisplayMember = "<repository 4 display column>"
                                .ValueMember = "<repository 4 value column>"
                                .AutoHeight = False
                                .AutoComplete = True
                                .ImmediatePopup = True
                                .CloseUpKey = New KeyShortcut(Keys.Space)
                                .TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.HideTextEditor
                                .NullText = ""
                            End With
                            ' The editor goes on the column named by the value member, the same
                            ' rule the Relationship case follows.
                            lousrOtherDetails2.grvwkradirector.Columns("<repository 4 value column>").ColumnEdit = gridcolubank
                        End If
                    End If
                    ltmprepo1 = Nothing

                Case "<repository 5>"
                    lquery = ""
                    lquery += "<repository 5 query part 1>"
                    lquery += "<repository 5 query part 2>"
                    If gCompNm = "CCM" Then
                        gCmpID = Rnd()
                        lquery += " And '" & gCmpID
                        Logger.WriteLog(LogCategory.Debug, "Encry SQL " & lquery)
                        lquery = CommonCryptoEngine.EncryptSql(lquery, "<SQL_ENCRYPTION_KEY>")
                        Logger.WriteLog(LogCategory.Debug, "Encry SQL2 " & lquery)
                    End If
                    ltmprepo1 = funpopulate_dt(lquery, gServer, gUid, gPwd(0), lRepoID, gCompNm)
                    If Not ltmprepo1 Is Nothing Then
                        If ltmprepo1.Rows.Count > 0 Then
                            With gridcolufirm
                                .DataSource = Nothing
                                .DataSource = ltmprepo1.DefaultView
                                .DisplayMember = "<repository 5 display column>"
                                .ValueMember = "<repository 5 value column>"
                                .AutoHeight = False
                                .AutoComplete = True
                                .ImmediatePopup = True
                                .CloseUpKey = New KeyShortcut(Keys.Space)
                                .TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.HideTextEditor
                                .NullText = ""
                            End With
                            ' Binds the firm lookup the same way. With empty or null results the
                            ' column is left as it was.
                            lousrOtherDetails2.grvwkradirector.Columns("<repository 5 value column>").ColumnEdit = gridcolufirm
                        End If
                    End If
                    ltmprepo1 = Nothing
            End Select
        Catch ex As Exception
            ' Any failure, such as a query error, a missing column or an uninitialised combo
            ' field, is passed to HandleError. The method then returns without rethrowing, and
            ' steps already completed stay in effect.
            HandleError(ex, Nothing)
        End Try
    End Sub


End Class
