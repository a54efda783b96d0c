' Option Compare Text makes every string comparison here case-insensitive, including the
' service-mode checks and the "OK" reply test. Loads commodity category lists into a lookup editor
' and a grid repository editor, saves the commodity detail grid through a transaction call, and
' shows a stored signature image. Both loaders build SQL into the shared sqlQuery field; in
' service mode they append a random token, log the query and encrypt it before fetching. Saving
' flattens grid rows into a delimited string, wraps it with header fields in an ArrayList and
' reads back a reply that starts with "OK" on success.
Option Compare Text
Imports CCMService.Entity
Imports DevExpress.Spreadsheet.Model
Imports DevExpress.XtraSpreadsheet.Commands
Imports DevExpress.XtraSpreadsheet.Model
Imports DevExpress.Data
Imports DevExpress.XtraGrid
Imports DevExpress.Utils
Imports DevExpress.XtraEditors
Imports System.IO
Imports CCMService.Common
Imports DevExpress.XtraBars
Imports DevExpress.XtraPrinting
Imports System.Drawing.Printing
Imports iTextSharp.text.pdf
Imports iTextSharp.text
Imports DevExpress.XtraEditors.Repository
Imports CCMService.Common.Utility

Partial Public Class frmCommodityDetMod
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Holds the raw reply of the last getTransaction call; its first two characters are the
    ''' status.
    ''' </summary>
    Dim allData As String
    Dim sqlQuery As String
    Dim colData As String
    ''' <summary>
    ''' Set to "MODIFY" just before a save and sent as the last list entry.
    ''' </summary>
    Dim wldCcmStatus As String
    Dim vData As System.Data.DataTable
    ''' <summary>
    ''' Entry number passed both as the first ENTRY_DATE value on save and to GetImage for the
    ''' signature.
    ''' </summary>
    Dim wldCcmNo As Integer
    ''' <summary>
    ''' Repository editors shared with the grid; only the C1 and C2 ones are attached to columns
    ''' here.
    ''' </summary>
    Friend rgleCommodityCategory As DevExpress.XtraEditors.Repository.RepositoryItemGridLookUpEdit
    Friend rgleCommodityC2 As DevExpress.XtraEditors.Repository.RepositoryItemGridLookUpEdit
    Friend ricbCommodityC1 As DevExpress.XtraEditors.Repository.RepositoryItemImageComboBox

    ''' <summary>
    ''' Binds the fetched table to rgleCommodityCategory and attaches the C1/C2 column editors only
    ''' when the query returns at least one row; an empty or failed fetch leaves the grid editors
    ''' unchanged.
    ''' </summary>
    Private Sub loadPopUpRepository()
        Try
            vData = Nothing
            sqlQuery = ""
            sqlQuery = "<multi commodity code popup query, part 1>"
            sqlQuery &= "<multi commodity code popup query, part 2>"
            sqlQuery &= "<multi commodity code popup query, part 3>"
            If dataAccessMode = "<service-mode>" Then
                ' Rnd returns a Single in [0, 1), so the token is text such as "0.7055475" and the
                ' query text differs from call to call.
                randomToken = CStr(Rnd())
                sqlQuery &= "<token-separator>" & randomToken
                CCMService.Common.Logger.WriteLog(CCMService.Common.LogCategory.Debug, "Query: " & sqlQuery)
                sqlQuery = CCMService.Common.CommonCryptoEngine.EncryptSql(sqlQuery, "<sql-encryption-key>")
                CCMService.Common.Logger.WriteLog(CCMService.Common.LogCategory.Debug, "Encrypted query: " & sqlQuery)
            End If
            ' Always queries the first configured server, gDbServers(0).
            vData = getData(sqlQuery, gConnString, gDbUser, gDbServers(0), colData, dataAccessMode)
            If Not vData Is Nothing Then
                If vData.Rows.Count > 0 Then
                    With rgleCommodityCategory
                        .ValueMember = "LDCOMMODITYCATEGORY"
                        .DisplayMember = "CODECATEGORY"
                        .DataSource = vData.DefaultView
                        ' Space closes the popup, and hiding the text editor limits input to
                        ' picking a row.
                        .CloseUpKey = New KeyShortcut(Keys.Space)
                        .TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.HideTextEditor
                        .NullText = ""
                    End With
                    grvwldcommoditydet.Columns("LDCOMMODITYC1").ColumnEdit = ricbCommodityC1
                    grvwldcommoditydet.Columns("LDCOMMODITYC2").ColumnEdit = rgleCommodityC2
                End If
            End If
            ' Only the field is cleared; the editor still holds the table through its DefaultView.
            vData = Nothing
        Catch ex As Exception
            ErrorLogger(ex, Nothing)
        End Try
    End Sub



    ''' <summary>
    ''' Fills the lookup once: when the handle is created again and DataSource is already set,
    ''' nothing is added, so columns are not duplicated.
    ''' </summary>
    Private Sub leldcommoditycategory_HandleCreated(ByVal sender As Object, ByVal e As System.EventArgs) Handles leldcommoditycategory.HandleCreated
        Try
            Dim lkUpEdit As LookUpEdit
            lkUpEdit = leldcommoditycategory
            If lkUpEdit.Properties.DataSource Is Nothing Then
                sqlQuery = "<commodity category popup query, part 1>"
                sqlQuery &= "<commodity category popup query, part 2>"
                If dataAccessMode = "<service-mode>" Then
                    randomToken = CStr(Rnd())
                    sqlQuery &= "<token-separator>" & randomToken
                    CCMService.Common.Logger.WriteLog(CCMService.Common.LogCategory.Debug, "Query: " & sqlQuery)
                    sqlQuery = CCMService.Common.CommonCryptoEngine.EncryptSql(sqlQuery, "<sql-encryption-key>")
                    CCMService.Common.Logger.WriteLog(CCMService.Common.LogCategory.Debug, "Encrypted query: " & sqlQuery)
                End If
                lkUpEdit.Properties.DataSource = getDataSource(sqlQuery, dataAccessMode)
                lkUpEdit.Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("LDCOMMODITYCATEGORY", 10, "Commodity Category"))
                lkUpEdit.Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("CODECATEGORY", 100, "Commodity Category"))

                lkUpEdit.Properties.DisplayMember = "CODECATEGORY"
                lkUpEdit.Properties.ValueMember = "LDCOMMODITYCATEGORY"
                lkUpEdit.Properties.ShowPopupShadow = False
                lkUpEdit.Properties.SearchMode = DevExpress.XtraEditors.Controls.SearchMode.AutoComplete
                ' Hides the LDCOMMODITYCATEGORY column, so the popup shows only CODECATEGORY while
                ' EditValue keeps the category value.
                lkUpEdit.Properties.Columns(0).Visible = False
            End If
            lkUpEdit = Nothing
        Catch ex As Exception
            ErrorLogger(ex, Nothing)
        End Try
    End Sub


    Private Sub btnTransmitInLD_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnTransmitInLD.Click
        Dim details As String
        Dim dialgResult As String
        dialgResult = XtraMessageBox.Show("Save Changes?", "CCM - " & Me.Text, MessageBoxButtons.YesNoCancel)
        ' Only Yes saves; No and Cancel leave the grid and database untouched.
        If dialgResult = vbYes Then
            wldCcmStatus = "MODIFY"
            ' Closing and validating the active editor commits a cell still being typed so it is
            ' read below.
            grvwldcommoditydet.CloseEditor()
            grvwldcommoditydet.ValidateEditor()

            Dim wldcommoditydet As DevExpress.XtraGrid.Views.Grid.GridView = grvwldcommoditydet
            Dim i As Integer
            ' Reading stops at the first row with a blank LDCOMMODITY; rows A, B, blank, C send
            ' only A and B.
            For i = 0 To wldcommoditydet.RowCount - 1
                If wldcommoditydet.GetRowCellValue(i, "LDCOMMODITY").ToString.Trim = "" Then
                    Exit For
                Else
                    ' Each row becomes category, commodity, C1 and C2 joined by Chr(1) and ended
                    ' by Chr(127), so two rows yield two Chr(127)-terminated records in one
                    ' string.
                    details = details & wldcommoditydet.GetRowCellValue(i, "LDCOMMODITYCATEGORY") + Chr(1) + _
                    wldcommoditydet.GetRowCellValue(i, "LDCOMMODITY").ToString() + Chr(1) + _
                    wldcommoditydet.GetRowCellValue(i, "LDCOMMODITYC1") + Chr(1) + _
                    wldcommoditydet.GetRowCellValue(i, "LDCOMMODITYC2") + Chr(127)
                End If
            Next
            wldcommoditydet = Nothing
            Dim ar As New ArrayList()

            ' The first entry names the target with a Chr(1) prefix; each later entry is Chr(1),
            ' field name, Chr(2), value, with customer code and branch sent empty.
            ar.Add(Chr(1) + "ADDITIONAL_INFO")
            ar.Add(Chr(1) + "ENTRY_DATE" & Chr(2) & wldCcmNo)
            ar.Add(Chr(1) + "CUSTOMER_CODE" & Chr(2))
            ar.Add(Chr(1) + "CUSTOMER_BRANCH" & Chr(2))
            ar.Add(Chr(1) + "LDCOMMODITYCATEGORY" & Chr(2) & leldcommoditycategory.EditValue)
            ar.Add(Chr(1) + "LDCOMMODITYSUBCATEGORY" & Chr(2) & lelduccclientSubcategory.EditValue)
            ar.Add(Chr(1) + "commDet" & Chr(2) & details)
            ar.Add(Chr(1) + "ENTRY_DATE" & Chr(2) & wldCcmStatus)

            ' A blank LD code shows a message and reloads before the transaction is sent.
            If ctxtLdCode.Text = "" Then
                XtraMessageBox.Show("Please add LD CODE.", "CCM - " & Me.Text, MessageBoxButtons.OK)
                Call reloadBL()
                Exit Sub
            End If

            ' The list and details are built first, but nothing is sent unless the LD code check
            ' above passed.
            allData = getTransaction("ADDITIONAL_INFO_Update_Wld", ar, gConnString, gDbUser, gDbServers(0), 1)
            ar.Clear()

            ' A reply not starting with OK shows the text after the status and reloads; success
            ' shows that text without reloading.
            If allData.Substring(0, 2) <> "OK" Then
                XtraMessageBox.Show(allData.Substring(2), "CCM - " & Me.Text, MessageBoxButtons.OK)
                Call reloadBL()
                Exit Sub
            Else
                Dim msg As String = allData.Substring(2)
                Dim ret As DialogResult = XtraMessageBox.Show(msg, "CCM - " & Me.Text, MessageBoxButtons.OK)


            End If

        End If
    End Sub

    Private Delegate Sub ShowBuyForm()
    Private Delegate Sub ShowBuyFormMulti()
    Private Delegate Sub ShowSellForm()
    Private Delegate Sub ShowSellFormMulti()
    Private Delegate Sub ShowWaitFormCallback()
    Private Delegate Sub HideWaitFormCallback()

    ''' <summary>
    ''' Clears the previous image first so a stale signature never shows.
    ''' </summary>
    Private Sub CmdShowSign_Click(sender As Object, e As EventArgs) Handles CmdShowSign.Click
        frmSignature.PictureEdit1.Image = Nothing
        Dim ms As System.IO.MemoryStream
        ' Looks up the image by the account type text and the entry number.
        ms = GetImage(leAcType.Text, wldCcmNo, dataAccessMode)

        ' A Nothing stream exits without opening the form; an empty stream opens it with no image.
        If Not IsNothing(ms) Then
            If ms.Length > 0 Then
                frmSignature.PictureEdit1.Image = System.Drawing.Image.FromStream(ms)
            Else
                frmSignature.PictureEdit1.Image = Nothing
            End If


            ' The flag is set before the modal ShowDialog, with this form as owner.
            frmSignature.boolsignature = True

            Dim dialgresult As DialogResult = frmSignature.ShowDialog(Me)

        Else
            Exit Sub
        End If


    End Sub
End Class
