' Sets up a form for verifying client records in one of two modes, chosen from the global
' gcVerifyoption before the form loads. On load the form moves to the top-left corner and comes in
' front of the menu's logo panels. It fills the account type lookup, sets up the grid's check
' column, and shows or hides the record type and date panel for the chosen mode. F1 on the lookup
' or checkbox opens a help topic chosen by the control's Tag.
Option Compare Text
Imports CCMService.Common

Imports System.Windows.Forms.Control
Imports DevExpress.LookAndFeel
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraEditors.Repository
Partial Public Class frmClientVerify
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Holds the random tag added to the last lookup query, and is set only when encryption refresh
    ''' is "Yes".
    ''' </summary>
    Dim gcSQL_id As String

    Private Sub IrBFormF1KeyDown(sender As Object, e As KeyEventArgs) Handles nchkVerifyAllRecords.KeyDown, leAcctType.KeyDown
        Try
            If (e.KeyCode = Keys.F1) Then
                ' A Tag of "True" opens the label help topic and "False" opens the data topic; any
                ' other Tag shows nothing.
                Select Case sender.Tag
                    Case "True"
                        Help.ShowHelp(Me, Application.StartupPath + "\Help.chm", HelpNavigator.TopicId, "Field_Label.htm")
                    Case "False"
                        Help.ShowHelp(Me, Application.StartupPath + "\Help.chm", HelpNavigator.TopicId, "Field_Data.htm")
                End Select
            End If
        Catch ex1 As Exception
            CtrlOpenErrorHandler(ex1, Me)
        End Try
    End Sub

    Private Sub frmClientVerify_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Top = 0
        Left = 0
        With frmMenu
            .PicApexLogo.SendToBack()
            .PnlCntrApexlogo.SendToBack()
            .PnlApexMoto.SendToBack()
            .lblapexMoto.SendToBack()
        End With
        BringToFront()
        leAcctType.Properties.CloseUpKey = New DevExpress.Utils.KeyShortcut(Keys.Space)
        Filllookupedit()
        ' The check column stores decimals, so checked is 1 and unchecked, grayed or null all show
        ' as 0.
        With RepVerify
            .ValueChecked = 1D
            .ValueUnchecked = 0D
            .ValueGrayed = 0D
            .NullStyle = DevExpress.XtraEditors.Controls.StyleIndeterminate.Inactive
            .NullText = CStr(0D)
        End With
        ' Refresh, Save and Excel start disabled.
        cmdRefresh.Enabled = False
        cmdSave.Enabled = False
        cmdExcel.Enabled = False
        Pnldate.Enabled = True
        ddpfromdt.Enabled = True
        ddptodt.Enabled = True
        ' Review mode shows the date panel, so the grid moves down 5 and shrinks by 5. The other
        ' mode hides it, and the grid moves up 20 and grows by 20.
        If gcVerifyoption = "AC IR Verify Review" Then
            Text = gcVerifyoption
            grConVerifyClient.Location = New Drawing.Point(4, grConVerifyClient.Location.Y + 5)
            grConVerifyClient.Height = grConVerifyClient.Height - 5
            rdgrprecordtype.Visible = True
            Pnldate.Visible = True
            ddpfromdt.DateTime = DefaultDate
            ddptodt.DateTime = DefaultDate
        Else
            Text = "AC IR Verify Change"
            grConVerifyClient.Location = New Drawing.Point(4, grConVerifyClient.Location.Y - 20)
            grConVerifyClient.Height = grConVerifyClient.Height + 20
            rdgrprecordtype.Visible = False
            Pnldate.Visible = False
        End If
        If gaSysParam(16) = "True" Then grVwVerifyClient.Columns("Taxes").Caption = "Taxes"
    End Sub
    Private Sub Filllookupedit()
        Dim lcQuery As String
        lcQuery = "SELECT ACCOUNT_TYPE_ID,ACCOUNT_TYPE"
        lcQuery = lcQuery & " FROM LOS.R_ACCOUNT_TYPE"
        ' Account type id 0 is left out of the lookup.
        lcQuery = lcQuery & " WHERE  ACCOUNT_TYPE_ID NOT IN  (0)"
        If gcDatabaseEncryptionRefresh = "Yes" Then
            ' A random number is added as a trailing SQL comment, so the query text differs on
            ' each call. The query is logged before and after encryption.
            gcSQL_id = CStr(Rnd())
            lcQuery = lcQuery + " -- " + gcSQL_id
            Logger.WriteLog(LogCategory.REFRESH_ENCRYPTION, " gcSQL_id 1st Level for Encryption: " + lcQuery)
            lcQuery = CommonCryptoEngine.EncryptSql(lcQuery, "<ENCRYPTION_KEY>")
            Logger.WriteLog(LogCategory.REFRESH_ENCRYPTION, " gcSQL_id Encrypted : " + lcQuery)
        End If
        Dim lcRetVal As String = FillLookupMRU(leAcctType, lcQuery, gcAcctTypeDesc, gcAcctTypeId, gaColumnWidth(0), Nothing, gcDatabaseEncryptionRefresh)
    End Sub
End Class
