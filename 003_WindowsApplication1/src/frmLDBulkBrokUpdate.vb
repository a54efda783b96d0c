' Lets the user pick an Excel sheet of brokerage rows and copy it into the temp folder, then has
' stp_ldbulkbrokupdate check it for a chosen brokerage type and firm and show the result in a
' grid, and finally commits it through stp_ldbulkbroklink. Toolbar clicks are routed through
' private events to the import, check, export and close handlers. These handlers share strFilnam
' and use the enabled state of the mnuform item and cmdTransmittold as a gate: import enables
' mnuform, a successful check disables mnuform and enables cmdTransmittold, and a successful link
' disables cmdTransmittold again. Option Compare Text makes every string comparison here
' case-insensitive, including the menu-name Select Case.
Option Compare Text
Imports DevExpress.XtraEditors
Imports DevExpress.XtraLayout
Imports DevExpress.XtraBars
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.Utils
Imports System.IO

Public Class frmLDBulkBrokUpdate : Inherits XtraForm : Implements IMenuDetails
  Private LDTbsTB As LDToolBar = New LDToolBar
  Private tbltmp As New DataTable
  Private mobj_cmn As LDcommonFunctions = New LDcommonFunctions
  ''' <summary>
  ''' Stays False until the user confirms in FileClose, so FormClosing cancels every other attempt
  ''' to close the form.
  ''' </summary>
  Private BooCloseFlg As Boolean
  Private objclsldmaster As TORVEDOR.clsLdmasterdetails = New TORVEDOR.clsLdmasterdetails
  Private mObjclsmasterother As TORVEDOR.clsMasterother = New TORVEDOR.clsMasterother

  ''' <summary>
  ''' Holds only the file name, without its folder, of the copy staged in strtmpLOG. Both procedures
  ''' receive it as as_filnam, alongside as_find set to gstrImportPath.
  ''' </summary>
  Private strFilnam As String

  ''' <summary>
  ''' These events are raised only from BarButtonItem_Click, and each one is handled by exactly one
  ''' private method through its Handles clause.
  ''' </summary>
  Private Event evBulkUpdate()
  Private Event evExportExcel()
  Private Event evFileClose()
  Private Event evImportExcel()

  Public Sub New()
    ' Turns the wait indicator on before the controls are built; frmImportDetails_Load turns it
    ' off again.
    WaitForm.Instance("IsWaiting", Me) = True
    InitializeComponent()
  End Sub

  Public ReadOnly Property Menu() As DevExpress.XtraBars.BarButtonItem Implements IMenuDetails.Menu
    Get
      Return frmMenu.mnuldBulkBrokUpdate
    End Get
  End Property

  Private Sub frmbrokvariationmaster_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
    If BooCloseFlg = False Then
      e.Cancel = True
    End If
  End Sub

  Private Sub ExportToExcel() Handles Me.evExportExcel
    If grConImpDet.DataSource Is Nothing Then
      Dim msgresult As DialogResult = XtraMessageBox.Show("Please Generate the Report or open from saved file for export", Me.Text)
      Exit Sub
    End If
    Try
      ExportExcelAdvanced(Me.grvwImpDet, Me, True, Nothing, Nothing, False, False, False)
    Catch ex As Exception
      ShowError(ex, Me)
    End Try
  End Sub
  Private Sub FileClose() Handles Me.evFileClose
    Try
      ' The flag must be set before Me.Close, or FormClosing would cancel the close. The main-menu
      ' entries, including this form's own entry, are re-enabled on the way out.
      If XtraMessageBox.Show("Are you sure you want to Close the Bulk Upload Brokerage?", "Message - " & Me.Text, MessageBoxButtons.YesNo) = DialogResult.Yes Then

        BooCloseFlg = True

        ''close forms
        mobj_cmn = Nothing
        LDTbsTB = Nothing
        tbltmp = Nothing
        With frmMenu
          .mnucompparameter.Enabled = True
          .mnCompany.Enabled = True
          .mnumandatory.Enabled = True
          .mnuResetDisplay.Enabled = True
          .mnuldBulkBrokUpdate.Enabled = True
        End With
        Me.Close()
      End If
    Catch ex As Exception
      ShowError(ex, Me)
    End Try
  End Sub

  Private Sub ImportFromExcel() Handles Me.evImportExcel

    Dim strFilePath As String = ""
    Dim strTempFileName As String = ""
    If frmMenu.Cmdlg.ShowDialog = DialogResult.OK Then
      ''collect file name

      If frmMenu.Cmdlg.FileName = "" Then
        Exit Sub
      End If
      ' SafeFileName has no folder; the full path is read from FileName further down.
      strFilnam = frmMenu.Cmdlg.SafeFileName
    Else
      PictureEdit1.Visible = False
      Exit Sub
    End If

    ' Everything from the first dot onward must equal .XLS. For example, "rates.xls" passes, but
    ' "rates.xlsx" gives ".XLSX" and "rates.v2.xls" gives ".V2.XLS", so both are rejected.
    If strFilnam.IndexOf(".") < 0 OrElse UCase((strFilnam).Substring(strFilnam.IndexOf("."), strFilnam.Length - strFilnam.IndexOf("."))) <> ".XLS" Then
      Dim msgresult As DialogResult = XtraMessageBox.Show("Incorrect File Selected, Please select the Excel file..!!!", Me.Text)
      PictureEdit1.Visible = False
      strFilnam = ""
      ' On rejection, both the check step and the link step are switched off.
      For Each rejItem As Object In Me.brMainMenu.Items
        If rejItem.Name = "mnuform" Then
          rejItem.Enabled = False
        End If
      Next
      Me.cmdTransmittold.Enabled = False
      Exit Sub
    End If
    strFilePath = frmMenu.Cmdlg.FileName
    strTempFileName = strtmpLOG + "\" + strFilnam
    ' Copies the workbook into the temp folder so the procedures can find it by name alone.
    FileCopy(strFilePath, strTempFileName)

    ' If the copy is not found, the method returns without enabling mnuform.
    If LD_FileExists(strtmpLOG, strFilnam) = False Then
      Exit Sub
    End If
    Dim mnuItem As Object
    For Each mnuItem In Me.brMainMenu.Items
      If mnuItem.Name = "mnuform" Then
        mnuItem.Enabled = True
      End If
    Next

    ' The link button stays off until a fresh check succeeds.
    Me.cmdTransmittold.Enabled = False

  End Sub

  Private Sub UploadBrokerage() Handles Me.evBulkUpdate
    Dim strNewVar, strMsg As String
    Dim DSdetail As DataSet
    Dim param, paramval As ArrayList
    Try
      If strFilnam.ToString.Trim = "" Then
        Dim msgresult As DialogResult = XtraMessageBox.Show("Please Select the file to Link..", Me.Text)
        Exit Sub
      End If
      If leBrokType.Text.Trim = "" Then
        XtraMessageBox.Show("Please Enter the Lot Type !!", Me.Text)
        leBrokType.Focus()
        Exit Sub
      End If
      If leFirmnumber.Text.Trim = "" Then
        XtraMessageBox.Show("Please Enter the Firm number !!", Me.Text)
        leFirmnumber.Focus()
        Exit Sub
      End If
      PictureEdit1.Visible = True
      strNewVar = "" : strMsg = ""
      DSdetail = New DataSet
      ' The string returned here becomes the only entry in paramval, paired with the as_flag name.
      ' Every other parameter is passed as a single "name:value" string.
      strNewVar = objclsldmaster.getLDBulkBrokUpdate(gstrCommandTimeOut, 1, "", "", "frmLDBulkBrokUpdate")
      param = New ArrayList
      paramval = New ArrayList
      With param
        .Add("as_flag")
        .Add("as_brok_type:" & leBrokType.EditValue)
        .Add("as_firm_number:" & leFirmnumber.EditValue)
        .Add("as_WithDecimal:NO")
        .Add("as_filnam:" + strFilnam)
        .Add("as_find:" + gstrImportPath)
      End With
      paramval.Add(strNewVar)
      ' Only when gServername equals "GRSV_OLD" does the flag value get a random suffix and get
      ' encrypted before it is sent.
      If gServername = "GRSV_OLD" Then
        Dim rngBytes(3) As Byte
        Using rng As New System.Security.Cryptography.RNGCryptoServiceProvider()
          rng.GetBytes(rngBytes)
        End Using
        ' Takes the top 24 bits of four random bytes and divides by 2^24, which gives a value in
        ' [0,1). For example, 0x80000000 >> 8 = 8388608, and 8388608 / 16777216 = 0.5. The result
        ' is kept in the global gsttmpString.
        gsttmpString = CStr(CSng((BitConverter.ToUInt32(rngBytes, 0) >> 8) / 16777216.0))
        paramval(0) &= ":" + gsttmpString
        CCMService.Common.Logger.WriteLog(CCMService.Common.LogCategory.All, "Request : " & paramval(0))
        paramval(0) = CCMService.Common.CommonCryptoEngine.EncryptSql(paramval(0), "")
        CCMService.Common.Logger.WriteLog(CCMService.Common.LogCategory.All, "Request : " & paramval(0))
      End If
      DSdetail = find_retrieve("stp_ldbulkbrokupdate", param, 1, paramval, strMsg)
      ' A reply starting with "00" is success, and its text starts at index 2. Any other reply
      ' shows the text from index 7 onward.
      If strMsg.Substring(0, 2) <> "00" Then
        XtraMessageBox.Show(strMsg.Substring(7), "Message - " + Me.Text, MessageBoxButtons.OK)
        PictureEdit1.Visible = False
        Me.cmdTransmittold.Enabled = False
      Else

        XtraMessageBox.Show(strMsg.Substring(2), "Message - " + Me.Text, MessageBoxButtons.OK)
        Me.cmdTransmittold.Enabled = True
        ' Clears the old binding before binding the first table of the new result.
        grConImpDet.DataSource = Nothing
        grConImpDet.DataSource = DSdetail.Tables(0)
        'Make Grid Not Editable
        grvwImpDet.OptionsBehavior.Editable = False

        ' Both footers use Count, so the second one also shows the row count, after the label
        ' "Sum=". The result needs at least two columns for these lines.
        grvwImpDet.Columns(0).SummaryItem.SummaryType = DevExpress.Data.SummaryItemType.Count
        grvwImpDet.Columns(0).SummaryItem.DisplayFormat = "Total of {0} records."

        grvwImpDet.Columns(1).SummaryItem.SummaryType = DevExpress.Data.SummaryItemType.Count
        grvwImpDet.Columns(1).SummaryItem.DisplayFormat = "Sum={0}"
        Dim mnuItem As Object
        ' mnuform is disabled so the same file cannot be checked again until another file is
        ' opened.
        For Each mnuItem In Me.brMainMenu.Items
          If mnuItem.Name = "mnuform" Then
            mnuItem.Enabled = False
          End If
        Next
        PictureEdit1.Visible = False
      End If
    Catch ex As Exception
      PictureEdit1.Visible = False
      ShowError(ex, Me)
    End Try
  End Sub

  Private Sub frmImportDetails_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load

    Me.Top = 0
    Me.Left = 0
    Me.KeyPreview = True

    Dim StrMenu As New ArrayList
    Dim strSearch As New ArrayList
    Try
      With StrMenu
        .Add("New")
        .Add("Open")
        .Add("Save")
        .Add("Delete")
      End With
      ' Builds the toolbar from the four listed commands.
      LDTbsTB.LD_ToolBar(Me, brMainMenu, BarMainMenu, StrMenu)

      PictureEdit1.Visible = False
      WaitForm.Instance("IsWaiting", Nothing) = False

      Dim mnuItem As Object
      For Each mnuItem In Me.brMainMenu.Items
        ' Unnamed items are skipped. Every named item is enabled except mnuform, which waits for
        ' an import.
        If Not mnuItem.Name.ToString = "" Then
          If mnuItem.Name = "mnuform" Then
            mnuItem.Enabled = False
          Else
            mnuItem.Enabled = True
          End If
        End If
      Next
      Me.cmdTransmittold.Enabled = False

      'Call All common functions
      mobj_cmn.LD_DisableCloseButton(Me.Handle)
    Catch ex As Exception
      ShowError(ex, Me)
    End Try
  End Sub

  Private Sub BarButtonItem_Click(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles brMainMenu.ItemClick
    Try
      ' Because of Option Compare Text, "mnusave" also matches an item named "mnuSave".
      Select Case e.Item.Name
        Case "mnuOpen" : RaiseEvent evImportExcel()
        Case "mnuform" : RaiseEvent evBulkUpdate()
        Case "mnuClose" : RaiseEvent evFileClose()
        Case "mnusave" : RaiseEvent evExportExcel()
      End Select
    Catch ex As Exception
      ShowError(ex, Me)
    End Try
  End Sub

  ''' <summary>
  ''' Runs when the editor's handle is created. The DataSource check means the list is loaded and
  ''' its columns added only once, even if the handle is created again.
  ''' </summary>
  Private Sub cmblboname_gotfocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles leFirmnumber.HandleCreated

    Dim strNewVar As String = "" : Dim strMsg As String = ""
    Try
      With leFirmnumber
        If .Properties.DataSource Is Nothing Then
          strNewVar = objclsldmaster.getALLFirmnumber(gstrCommandTimeOut, 4, gServername)
          .Properties.DataSource = LD_GetDataTable(strNewVar, gstrConnectionString_WWL, gstrProviderName, gstrDataSources(0), strMsg, gServername).DefaultView
          .Properties.SearchMode = DevExpress.XtraEditors.Controls.SearchMode.AutoComplete
          .Properties.ShowDropDown = DevExpress.XtraEditors.Controls.ShowDropDown.SingleClick
          .Properties.ShowPopupShadow = False
          Dim rep0 As Integer = .Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("firm_number", 20, "Firm Number"))
          Dim rep1 As Integer = .Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("firmcode", 10, "Firm code"))
          .Properties.DisplayMember = "firm_number"
          ' Text shows firm_number, but EditValue, which is sent to the procedures, is the hidden
          ' firmcode. The emptiness checks look at Text, not EditValue.
          .Properties.ValueMember = "firmcode"
          .Properties.Columns("firmcode").Visible = False
        End If
      End With
    Catch ex As Exception
      ShowError(ex, Me)
    End Try
  End Sub

  Private Sub leBrokType_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles leBrokType.HandleCreated
    Dim strNewVar As String = "" : Dim strMsg As String = ""
    Try
      With leBrokType
        If .Properties.DataSource Is Nothing Then
          strNewVar = mObjclsmasterother.getBrokerageVariation(gstrCommandTimeOut, 1, "", "", "", "", "", "", False, False, "", "", gServername)
          .Properties.DataSource = LD_GetDataTable(strNewVar, gstrConnectionString_WWL, gstrProviderName, gstrDataSources(0), strMsg, gServername).DefaultView
          .Properties.SearchMode = DevExpress.XtraEditors.Controls.SearchMode.AutoComplete
          .Properties.ShowDropDown = DevExpress.XtraEditors.Controls.ShowDropDown.SingleClick
          .Properties.ShowPopupShadow = False
          Dim rep0 As Integer = .Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("Brok_type", 20, "Brokerage Type"))
          .Properties.DisplayMember = "Brok_type"
          ' The display value and the submitted value are the same column here.
          .Properties.ValueMember = "Brok_type"
        End If
      End With
    Catch ex As Exception
      ShowError(ex, Me)
    End Try
  End Sub

  Private Sub cmdTransmittold_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdTransmittold.Click
    ' Runs the same three checks as UploadBrokerage, in the same order, but as one ElseIf chain so
    ' only the first failure is reported.
    If strFilnam.ToString.Trim = "" Then
      Dim msgresult As DialogResult = XtraMessageBox.Show("Please Select the file to Link..", Me.Text)
    ElseIf leBrokType.Text.Trim = "" Then
      XtraMessageBox.Show("Please Enter the Lot Type !!", Me.Text)
      leBrokType.Focus()
    ElseIf leFirmnumber.Text.Trim = "" Then
      XtraMessageBox.Show("Please Enter the Firm number !!", Me.Text)
      leFirmnumber.Focus()
    Else
      Try
        Dim param As New ArrayList
        Dim strMsg As String
        With param
          .Add("as_flag")
          .Add("as_brok_type:" & leBrokType.EditValue)
          .Add("as_firm_number:" & leFirmnumber.EditValue)
          ' The parameters are identical to the check step except for as_WithDecimal, which is YES
          ' here and NO there.
          .Add("as_WithDecimal:YES")
          .Add("as_filnam:" + strFilnam)
          .Add("as_find:" + gstrImportPath)
        End With
        ' The result is read as the same status string that UploadBrokerage parses.
        strMsg = CStr(LD_ExecuteProcedure("stp_ldbulkbroklink", param, gstrConnectionString_WWL, gstrProviderName, gstrDataSources(0), 1))
        If strMsg.Substring(0, 2) <> "00" Then
          XtraMessageBox.Show(strMsg.Substring(7), "Message - " + Me.Text, MessageBoxButtons.OK)
          Exit Sub
        End If
        XtraMessageBox.Show(strMsg.Substring(2), "Message - " + Me.Text, MessageBoxButtons.OK)
        ' The button is switched off after a successful link, so each successful check allows one
        ' link.
        Me.cmdTransmittold.Enabled = False
      Catch ex As Exception
        ShowError(ex, Me)
      End Try
    End If
  End Sub

  ''' <summary>
  ''' Form-level keys arrive here because Load sets KeyPreview. Clearing does not reset strFilnam or
  ''' cmdTransmittold.
  ''' </summary>
  Private Sub grConMonLevel_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
    Try
      If e.KeyCode = Keys.Escape Then
        If XtraMessageBox.Show("Do you want to clear the screen?", "Confirmation - " & Me.Text, MessageBoxButtons.YesNo) = DialogResult.Yes Then
          'clear all controls
          leBrokType.Text = String.Empty
          leFirmnumber.Text = String.Empty
          grConImpDet.DataSource = Nothing

          Dim mnuItem As Object
          For Each mnuItem In Me.brMainMenu.Items
            If mnuItem.Name = "mnuform" Then
              mnuItem.Enabled = False
            End If
          Next
        End If
      End If
    Catch ex As Exception
      ShowError(ex, Me)
    End Try
  End Sub
  Private Sub hylnkSampleFile_OpenLink(sender As Object, e As DevExpress.XtraEditors.Controls.OpenLinkEventArgs) Handles hylnkSampleFile.OpenLink
    Try
      Dim strfilename As String = ""
      Dim strData As String = ""
      Dim FilePath As String = ""
      Dim strFilePath As String = ""
      strfilename = "Brokerage_Details.csv"
      ' The sample file holds only this one header line, written into the temp folder.
      strData = "DO_NOT_DELETE_or_CHANGE_FIRST_2_lines_-Brokerage_type,Firm_Number,Lot_Number,Brok_Percent"

      FilePath = strtmpLOG & "\" & strfilename
      If File.Exists(FilePath) Then
        File.Delete(FilePath)
      End If
      ' The False argument means the file is overwritten rather than appended to.
      Dim writer As StreamWriter = New StreamWriter(FilePath, False)
      writer.WriteLine(strData)
      writer.Close()

      ' This reuses the shared dialog from frmMenu. Title, InitialDirectory and the check flags
      ' set here remain on it for later uses such as ImportFromExcel.
      With frmMenu.Cmdlg
        .Title = "Save File"
        .InitialDirectory = gstrImportPath
        .FileName = strfilename
        .CheckFileExists = False
        .CheckPathExists = True
        Dim msgresult As DialogResult = .ShowDialog
        If msgresult <> DialogResult.OK Then
          Exit Sub
        End If
      End With

      If frmMenu.Cmdlg.FileName = "" Then
        Exit Sub
      End If

      strFilePath = frmMenu.Cmdlg.FileName

      If File.Exists(strFilePath) Then
        File.Delete(strFilePath)
      End If
      ' Copies the template to the chosen path, removes the temp copy, and opens the file with
      ' whatever program the shell associates with .csv.
      File.Copy(FilePath, strFilePath)
      File.Delete(FilePath)
      Process.Start(strFilePath)
    Catch ex As Exception
      ShowError(ex, Me)
    End Try
  End Sub
End Class
