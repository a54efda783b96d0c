' Lets the user pick a document image, show it in a popup panel, list it with earlier documents in
' a client-list grid, and copy it into a client document folder. The lookups leactype and leoption
' each get their data source once, when their handle is created. Every query passes through the
' same impersonation step before SQLView runs it. The choice in leoption decides whether the
' rejection remark label and box are shown. btnLoadDoc_ButtonClick calls fillclientlistshowall to
' refill the grid before merging rows, then copies the file. Option Compare Text makes every
' string "=" and "<>" comparison here ignore case.
Option Compare Text

Imports System.ServiceModel
Imports CCMService
Imports CCMService.WCFClient
Imports CCMService.Common
Imports CCMService.Entity
Imports DevExpress.XtraPrinting
Imports System.Math
Imports System.IO
Imports System.Net.Http
Imports System.Net.Http.Headers
Imports System.Web.Script.Serialization
Imports System.Runtime.Serialization.Json
Imports System.Security.Cryptography
Imports DevExpress.Utils
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls
Imports System.Security.Policy


Partial Public Class frmClmastModification
    Inherits DevExpress.XtraEditors.XtraForm

    Dim mstrfilePath As String
    Dim mstrlettercopypath As String
    ''' <summary>
    ''' Holds the picked file's name without its folder (SafeFileName). It fills the grid's second
    ''' column and ends the destination path.
    ''' </summary>
    Dim mstrImagefilename As String
    ''' <summary>
    ''' Holds the full destination path of the last copy, built from G_CLIENTDOCPATH,
    ''' mstrLetterFileName and mstrImagefilename.
    ''' </summary>
    Dim mstrletterCopylocation As String
    Dim pnlImage As DevExpress.XtraEditors.PopupContainerControl
    Dim pdfVwer As DevExpress.XtraPdfViewer.PdfViewer
    Dim picDocImage As DevExpress.XtraEditors.PictureEdit
    Dim mstrLetterFileName As String

    ''' <summary>
    ''' Fills leactype from a query the first time its handle is created. The DataSource check stops
    ''' a re-created handle from adding the two columns again.
    ''' </summary>
    Private Sub leactype_HandleCreated(sender As Object, e As EventArgs) Handles leactype.HandleCreated
        Dim mstrsql As String = ""
        Dim strerrormsg As String = ""
        Try
            With leactype
                mstrsql = mstrsql & prouserright(3437201)
                ' When impersonation is on, the query gets a suffix holding a fresh Rnd value in
                ' muserlogin. The plain query is logged, then encrypted before SQLView receives
                ' it. Every query in this form repeats this step.
                If muserimpersonation = 1 Then
                    muserlogin = Rnd()
                    mstrsql = mstrsql & prouserright(38018) & muserlogin
                    Logger.WriteLog(5, prouserright(38023) & mstrsql)
                    mstrsql = CommonCryptoEngine.EncryptSql(mstrsql, prouserright(38056))
                End If
                If .Properties.DataSource Is Nothing Then
                    .Properties.DataSource = SQLView(mstrsql, mstrSecretkey, mstrModuleName, marrUserLogin(0), strerrormsg, muserimpersonation).DefaultView
                    .Properties.TextEditStyle = TextEditStyles.HideTextEditor
                    .Properties.SearchMode = SearchMode.AutoComplete
                    Dim info As New LookUpColumnInfo(prouserright(1813009), 20, prouserright(1374604))
                    Dim infoCode As New LookUpColumnInfo(prouserright(1374546), 10, prouserright(2705208))
                    Dim comClm As Integer = .Properties.Columns.Add(info)
                    Dim comClm1 As Integer = .Properties.Columns.Add(infoCode)
                    .Properties.DisplayMember = prouserright(1813009)
                    .Properties.ValueMember = prouserright(1374546)

                    ' The value column is still added, so ValueMember can resolve it, but it is
                    ' hidden so the popup shows only the display column.
                    .Properties.Columns(prouserright(1374546)).Visible = False
                    .Properties.ShowPopupShadow = False
                    .Properties.NullText = ""

                End If
            End With
        Catch ex As Exception
            HandleException(ex, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' Shows the remark label and box only when the chosen text matches one of the two option
    ''' values, and gives the label a different caption for each. Any other choice, including an
    ''' empty one, hides both.
    ''' </summary>
    Private Sub leoption_EditValueChanged(sender As Object, e As EventArgs) Handles leoption.EditValueChanged

        If leoption.Text = prouserright(3341335) Or leoption.Text = prouserright(3341409) Then
            lblrejectremark.Visible = True
            ctxtRejectionRemark.Visible = True

            If leoption.Text = prouserright(3341335) Then
                lblrejectremark.Text = prouserright(1801494)

            ElseIf leoption.Text = prouserright(3341409) Then
                lblrejectremark.Text = prouserright(3437447)

            End If
        Else
            lblrejectremark.Visible = False
            ctxtRejectionRemark.Visible = False

        End If

    End Sub

    ''' <summary>
    ''' Fills leoption once, through the late-bound sender. Which query it uses depends on whether
    ''' the trimmed user name matches one value.
    ''' </summary>
    Private Sub leoption_HandleCreated(sender As Object, e As EventArgs) Handles leoption.HandleCreated
        Dim mstrsql As String = ""
        Dim strerrormsg As String = ""
        Try
            With sender
                If muserName.ToString.Trim = prouserright(1330443) Then
                    mstrsql = mstrsql & prouserright(3437476)
                Else
                    mstrsql = mstrsql & prouserright(3437670)
                End If
                If muserimpersonation = 1 Then
                    muserlogin = Rnd()
                    mstrsql = mstrsql & prouserright(38018) & muserlogin
                    Logger.WriteLog(5, prouserright(38023) & mstrsql)
                    mstrsql = CommonCryptoEngine.EncryptSql(mstrsql, prouserright(38056))
                End If

                If .Properties.DataSource Is Nothing Then
                    .Properties.DataSource = SQLView(mstrsql, mstrSecretkey, mstrModuleName, marrUserLogin(0), strerrormsg, muserimpersonation).DefaultView
                    .Properties.ShowHeader = False
                    .Properties.SearchMode = SearchMode.AutoComplete
                    ' The list never drops down. The user picks by auto-complete typing, and Space
                    ' closes the popup.
                    .Properties.ShowDropDown = ShowDropDown.Never
                    .Properties.CloseUpKey = New KeyShortcut(Keys.Space)
                    .Properties.Columns.Add(New LookUpColumnInfo(prouserright(1366757), 30, prouserright(1932698)))

                    ' Display and value member are the same column, so EditValue equals the shown
                    ' text. leoption_EditValueChanged relies on that text.
                    .Properties.DisplayMember = prouserright(1366757)
                    .Properties.ValueMember = prouserright(1366757)
                End If

            End With
        Catch ex As Exception
            HandleException(ex, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' Acts only for one client code; any other code does nothing. After restoring the saved layout
    ''' it queries only when the grid is empty, so rows already shown, including merged ones, are
    ''' kept.
    ''' </summary>
    Private Sub fillclientlistshowall(ByVal clientCode As String)
        Dim mstrsql As String = ""
        Dim strerrormsg As String = ""
        Dim dtclientList As DataTable = Nothing
        Try
            Select Case clientCode
                Case prouserright(1135321)
                    GridViewRestoreLayout(grVwClientList)

                    If grVwClientList.RowCount = 0 Then
                        grConClientList.DataSource = Nothing
                        mstrsql = ""
                        mstrsql = mstrsql & prouserright(3438286)

                        mstrsql = mstrsql & prouserright(3438347)

                        If muserimpersonation = 1 Then
                            muserlogin = Rnd()
                            mstrsql = mstrsql & prouserright(38018) & muserlogin
                            Logger.WriteLog(5, prouserright(38023) & mstrsql)
                            mstrsql = CommonCryptoEngine.EncryptSql(mstrsql, prouserright(38056))
                        End If
                        dtclientList = SQLView(mstrsql, mstrSecretkey, mstrModuleName, marrUserLogin(0), strerrormsg, muserimpersonation)
                        grConClientList.DataSource = dtclientList.DefaultView
                        ' Captions are set after binding, because the columns exist only once the
                        ' table is bound.
                        grVwClientList.Columns(0).Caption = prouserright(3438408)
                        grVwClientList.Columns(1).Caption = prouserright(1871095)
                    End If

            End Select
        Catch ex As Exception
            HandleException(ex, Me)
        End Try

    End Sub


    ''' <summary>
    ''' Loads a picked image into the preview panel, puts its path at the top of the client-list
    ''' grid, and copies the file into the client document folder.
    ''' </summary>
    Private Sub btnLoadDoc_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles btnLoadDoc.ButtonClick

        mbpicedited = False
        OpenFileDialog1.FileName = prouserright(5403)
        OpenFileDialog1.Filter = prouserright(3438427)
        ' If the dialog is cancelled, the method ends and the panel keeps the document it shows.
        If OpenFileDialog1.ShowDialog = Windows.Forms.DialogResult.OK Then
            ' Both viewers are removed before the extension check, so a rejected file leaves the
            ' panel showing neither.
            pnlImage.Controls.Remove(pdfVwer)
            pnlImage.Controls.Remove(picDocImage)

            Dim extension As String = IO.Path.GetExtension(OpenFileDialog1.FileName)
            If UCase(extension) = prouserright(1902331) Then
                XtraMessageBox.Show(prouserright(3438510), Text)
                Exit Sub
            Else
                btnLoadDoc.Text = OpenFileDialog1.FileName
                mstrImagefilename = OpenFileDialog1.SafeFileName
                picDocImage.Dock = DockStyle.Fill
                ' The old image is disposed only after the new one is assigned, so the control
                ' never holds a disposed image. Image.FromFile keeps its file open until disposal.
                Dim oldImage As Image = picDocImage.Image
                picDocImage.Image = Image.FromFile(OpenFileDialog1.FileName)
                If oldImage IsNot Nothing Then oldImage.Dispose()
                pnlImage.Controls.Add(picDocImage)
            End If

        Else
            Exit Sub
        End If

        Dim mstrsql As String = ""
        Dim strerrormsg As String = ""

        Dim dtclient As DataTable
        Dim archive As Archive = New Archive()
        Dim docByte As Byte() = New Byte(2047) {}


        Try
            ' The button text was just set to the picked path. If it trims to blank, the grid is
            ' cleared and refilled and the method ends before any copy.
            If sender.Text.ToString.Trim = "" Then

                grConClientList.DataSource = Nothing
                fillclientlistshowall(prouserright(1135321))
                Exit Sub
            End If

            ' Refills from the database only if the grid is empty; otherwise the current rows
            ' stay.
            fillclientlistshowall(prouserright(1135321))

            ' With no rows in the grid, row 0 is not read and the new document is added.
            If grVwClientList.RowCount = 0 OrElse btnLoadDoc.Text.Trim <> grVwClientList.GetRowCellValue(0, prouserright(3425223)).ToString.Trim Then

                ' Reached when the grid is empty or the top row's path differs from the picked
                ' one. Picking the path already at the top adds no duplicate.
                mstrsql = ""
                mstrsql = mstrsql & prouserright(3438551)
                If muserimpersonation = 1 Then
                    muserlogin = Rnd()
                    mstrsql = mstrsql & prouserright(38018) & muserlogin
                    Logger.WriteLog(5, prouserright(38023) & mstrsql)
                    mstrsql = CommonCryptoEngine.EncryptSql(mstrsql, prouserright(38056))
                End If
                dtclient = SQLView(mstrsql, mstrSecretkey, mstrModuleName, marrUserLogin(0), strerrormsg, muserimpersonation)

                ' The query result supplies only the table's shape. Its rows are cleared, and the
                ' picked file goes in at index 0.
                dtclient.Clear()
                Dim newRow As DataRow = dtclient.NewRow()
                newRow(0) = btnLoadDoc.Text
                newRow(1) = mstrImagefilename
                dtclient.Rows.InsertAt(newRow, 0)

                With grVwClientList
                    For nUserRow As Integer = 0 To .RowCount - 1
                        If grVwClientList.GetRowCellValue(nUserRow, prouserright(3425223)).ToString.Trim = "" Then
                            Continue For
                        End If
                        newRow = dtclient.NewRow
                        newRow(0) = .GetRowCellValue(nUserRow, prouserright(3425223)).ToString.Trim()
                        newRow(1) = .GetRowCellValue(nUserRow, prouserright(1902312)).ToString.Trim()
                        ' A row position greater than the row count appends, so order holds even
                        ' when blank rows are skipped. For example, grid [A, blank, B] with pick
                        ' P: P, then A at 1 gives [P, A], the blank is skipped, and B at 3 (count
                        ' 2) is appended, giving [P, A, B].
                        dtclient.Rows.InsertAt(newRow, nUserRow + 1)
                    Next
                End With
                ' Clearing the source before assigning the new view makes the grid rebind.
                grConClientList.DataSource = Nothing
                grConClientList.DataSource = dtclient.DefaultView
                dtclient = Nothing
            End If


            Dim mstrpath As String = btnLoadDoc.Text

            ' The destination is the client document path, two prouserright separators,
            ' mstrLetterFileName and the picked file's name. For example, a pick named scan.jpg
            ' gives a path ending in scan.jpg.
            mstrletterCopylocation = G_CLIENTDOCPATH & prouserright(3378060) & mstrLetterFileName & prouserright(61106) & mstrImagefilename

            sourceFilePath = btnLoadDoc.Text
            destinationFilePath = mstrletterCopylocation

            ' With no file name there is nothing to copy, so the grid update stands and the method
            ' ends.
            If mstrImagefilename = "" Then
                Exit Sub
            End If

            '------According to Ticket 11845------'
            If File.Exists(destinationFilePath) Then
                ' An existing file is deleted only when the user answers Yes. Answering No ends
                ' the method without copying.
                If XtraMessageBox.Show(prouserright(3438668), prouserright(1127371) & Me.Text, MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
                    Kill(destinationFilePath)
                Else
                    Exit Sub
                End If
            End If

            ' Passing True to File.Copy overwrites any file already at destinationFilePath.
            File.Copy(sourceFilePath, destinationFilePath, True)

        Catch ex As Exception
            ' Any failure from the query, the grid reads, the delete or the copy lands here.
            HandleException(ex, Me)

        End Try

    End Sub


End Class
