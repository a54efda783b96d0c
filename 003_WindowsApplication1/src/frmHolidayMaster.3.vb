' Maintains statutory holidays in one of three modes chosen by nHolidayindex (1, 2 or 3); each
' mode picks its own query variants, caption and hidden layout items. Loading builds the toolbar,
' fetches the holiday list into dtblMyData bound to the dnFillDisplay navigator, fills the firm
' combo, clears the controls and shows the row at the navigator's position. Saving packs
' type-tagged parameters into an ArrayList, sends them to a server procedure, reports the reply
' and redisplays. Searching opens a common search dialog with a mode-specific query and displays
' the chosen row.
Option Compare Text
#Region "Options"
Option Explicit On
Option Infer Off
#End Region

#Region "Imports"
Imports CCMService.Entity
#End Region

Partial Public Class frmHolidayMaster
    Inherits DevExpress.XtraEditors.XtraForm

#Region "Controls"
#End Region

#Region "Declaration"
    Private LdTBMyMenu As LDToolBar
    ''' <summary>
    ''' Filled by DisplayGridvalues; its DefaultView feeds dnFillDisplay, so the navigator Position
    ''' indexes these rows, and Load reads columns 0 and 1 of the current row.
    ''' </summary>
    Private dtblMyData As DataTable
    Dim com As LDcommonFunctions
    Private pcNewOrEdit As String
    Dim pcNewOrEditCode As String
    ''' <summary>
    ''' Builds SQL text; for getHolidaymaster the second argument picks the variant, 4 to 6 for
    ''' search and 7 to 9 for the grid list, by mode.
    ''' </summary>
    Private clsHolidaymaster As TORVEDOR.clsMasterother
#End Region

#Region "Form Level Save Event"
    ''' <summary>
    ''' Saves the current entry through the InsUpdHolidaymaster server call, then redisplays on
    ''' success.
    ''' </summary>
    Private Sub NDE_AppBar1_AppBarButtonClick()
        Try
            WaitForm.Instance("Please Wait ...", Me) = True
            Dim ar As New ArrayList()
            Dim pcCommentLines As String
            With ar
                ' Each entry is the name, an asterisk, a three-letter type code and the value with
                ' no separator, so mode 2 yields "@holidaymarket*iii2".
                .Add("@Action*I")
                .Add("@FormPerms*sss" & pcNewOrEdit)
                .Add("@holidaymarket*iii" & nHolidayindex)
                .Add("@FirmNumber*sss" & ccboFirmnumber.Text.ToString.Trim & "")
                .Add("@FinYear*sss" & ctxtfinyear.Text.ToString.Trim)
                ' Only the first ten characters of the date text are sent; shorter text makes
                ' Substring throw, which the Catch reports.
                .Add("@HolidayDate*ddd" & ddpHolidayDate.Text.ToString.Substring(0, 10))
                .Add("@Description*sss" & ctxtDescription.Text.ToString.Trim)
                .Add("@Operator*sss" & ctxtOperator.Text.ToString.Trim)
                .Add("@MarketCode*sss" & leHolidayMarket.EditValue)
                If nHolidayindex <> 1 Then
                    .Add("@HolidayDate*ddd" & ddpHolidayDate.Text.ToString.Substring(0, 10))
                Else
                    .Add("@HolidayDate*ddd")
                End If
            End With
            WaitForm.Instance("Please Wait ...", Nothing) = False
            pcCommentLines = CallServerControl("InsUpdHolidaymaster", ar, pcServiceUrl, pcLoginUser, pcSessionToken(0), 1)
            ' A reply starting with "@1" counts as success and its text from index 2 is shown; any
            ' other reply shows text from index 7 and returns before the refresh.
            If pcCommentLines.Substring(0, 2) <> "@1" Then
                DevExpress.XtraEditors.XtraMessageBox.Show(pcCommentLines.Substring(7), "Commentline" & Text, MessageBoxButtons.OK)
                Return
            Else
                DevExpress.XtraEditors.XtraMessageBox.Show(pcCommentLines.Substring(2), "Commentline" & Text, MessageBoxButtons.OK)
            End If

            ' Cleared for an add; for any other mode it holds the trimmed holiday date text.
            pcNewOrEditCode = ""
            If pcNewOrEdit <> gconAdd Then
                pcNewOrEditCode = ddpHolidayDate.Text.ToString.ToString.Trim
            End If
            DisplayData()
        Catch ex As Exception
            SetErrorMsg(ex, Me)
        End Try
    End Sub
#End Region

#Region "Form Search And ChildForm"
    Private Sub NDE_ToolBar1_ChildForm() Handles Me.SearchRequested
        Try
            Dim fHoliday As New frmCommonSearch
            Dim pcGetHolidaymaster As String
            pcGetHolidaymaster = ""


            ' Codes 4, 5 and 6 select the search query per mode; any other mode leaves the SQL
            ' empty.
            If nHolidayindex = 1 Then
                pcGetHolidaymaster = clsHolidaymaster.getHolidaymaster(nFinYear, 4, "", "", DBConn) 'Share marketcode Holiday
            ElseIf nHolidayindex = 2 Then
                pcGetHolidaymaster = clsHolidaymaster.getHolidaymaster(nFinYear, 5, "", "", DBConn)
            ElseIf nHolidayindex = 3 Then
                pcGetHolidaymaster = clsHolidaymaster.getHolidaymaster(nFinYear, 6, "", "", DBConn) 'IPO MarketCode
            End If

            ' For ORACLE the query text is decrypted and only the part before the first "=" is
            ' kept.
            If DBConn = "ORACLE" Then
                pcGetHolidaymaster = CCMService.Common.CommonCryptoEngine.DecryptSql(pcGetHolidaymaster, "DECRYPT_KEY_PLACEHOLDER")
                Dim strArr() As String = Split(pcGetHolidaymaster, "=")
                pcGetHolidaymaster = strArr(0)
            End If

            pcSearchReturnValue = ""
            With fHoliday
                .pcSearchFormCap = "Holiday Master Search" & Me.Text
                .StartPosition = FormStartPosition.CenterParent
                .SearchSQL = pcGetHolidaymaster
                If nHolidayindex = 1 Then
                    .OrderBy = "Holiday"
                    ' Three captions are followed by the numbers 200, 290 and 0 in the same
                    ' pipe-separated string.
                    .SearchFiledsList = "Description|Holiday Market|Table Holiday" & _
                                       "|200|290|0"
                ElseIf nHolidayindex = 2 Then
                    .OrderBy = "Holiday Market,Holiday"
                    .SearchFiledsList = "Holiday Market Name|Holiday Market|Table Holiday" & _
                                       "|200|290|0"
                ElseIf nHolidayindex = 3 Then
                    .OrderBy = "Holiday Market,Holiday"
                    .SearchFiledsList = "Holiday Market Name|Holiday Market|Table Holiday" & _
                                       "|200|290|0"
                End If

            End With
            fHoliday.grvwSearch.OptionsView.ShowAutoFilterRow = True
            fHoliday.ShowDialog(Me)
            ' The returned string is pipe-separated and its fields are passed in reverse order, so
            ' "A|B" calls DisplayData("B", "A"); the navigator then moves to the dialog's
            ' pnNetPosition.
            If fHoliday.pcSearchRetString <> "" Then
                Dim strArr() As String = Split(fHoliday.pcSearchRetString, "|")
                DisplayData(strArr(1).Trim, strArr(0).Trim)
                dnFillDisplay.Position = fHoliday.pnNetPosition
            End If
        Catch ex As Exception
            SetErrorMsg(ex, Me)
        End Try

    End Sub
#End Region

#Region "PressKey event"
    Private Sub frmHolidaymaster_KeyDown(ByVal Sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Try
            ' Escape only prompts while adding or updating; a Yes answer reloads the display
            ' through DisplayData.
            If e.KeyCode = Keys.Escape Then
                If pcNewOrEdit = gconAdd Or pcNewOrEdit = gconUpdate Then
                    If DevExpress.XtraEditors.XtraMessageBox.Show("Would  you like to Discard the Changes ?", "Holiday Master" & Text, MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes Then
                        DisplayData()
                    End If
                End If
            End If
            ' P and N step the navigator backward and forward only when no add or update is in
            ' progress.
            If pcNewOrEdit <> gconAdd And pcNewOrEdit <> gconUpdate Then
                If e.KeyCode = Keys.P Then
                    Me.dnFillDisplay.Buttons.DoClick(Me.dnFillDisplay.Buttons.Prev)
                ElseIf e.KeyCode = Keys.N Then
                    Me.dnFillDisplay.Buttons.DoClick(Me.dnFillDisplay.Buttons.Next)
                End If
            End If
        Catch ex As Exception
            SetErrorMsg(ex, Me)
        End Try
    End Sub
#End Region

#Region "Formload Event"
    Private Sub frmHoliday_master_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Runs before the Try, so a failure here is not reported through SetErrorMsg.
        com.LD_DisableCloseButton(Me.Handle)
        Dim pccaptiontext As String
        pccaptiontext = ""
        Try

            Me.Top = 0
            Me.Left = 0
            Dim ar As New ArrayList()
            Dim ararg As New ArrayList()
            With ar
                .Add("iBtn_New")
                .Add("iBtn_Edit")
                .Add("iBtn_Save")
                .Add("iBtn_Delete")
                .Add("iBtn_Search")
                .Add("iBtn_Exit")
                .Add("iBtn_Forward")
                .Add("iBtn_Backward")
            End With

            ' Mode 1 hides the last-modified-date item, while modes 2 and 3 hide the holiday
            ' market item.
            If nHolidayindex = 1 Then 'for Share Market
                Me.Text = " Statutory Holiday Master"
                Me.lblFirmordp.Text = "Firm"
                Me.layoutctrlLastModifieddate.Visibility = Global.DevExpress.XtraLayout.Utils.LayoutVisibility.Never              'Last modifieddate

            ElseIf nHolidayindex = 2 Then
                Me.Text = " Statutory Holiday Master Except for C &D Share"
                Me.lblFirmordp.Text = "Firm"
                Me.layoutctrlHolidayMarket.Visibility = Global.DevExpress.XtraLayout.Utils.LayoutVisibility.Never

            ElseIf nHolidayindex = 3 Then 'IPO
                Me.Text = " Statutory Holiday Master For  IPO Units"
                Me.lblFirmordp.Text = "Firm"
                Me.layoutctrlHolidayMarket.Visibility = Global.DevExpress.XtraLayout.Utils.LayoutVisibility.Never

            End If

            LdTBMyMenu.LD_ToolBar(Me, brMainMenu, BarMainMenu, ar)

            ' The list must be loaded first because dtblMyData is read right after; the combo is
            ' filled and the controls cleared before the current row is shown.
            Call DisplayGridvalues()
            Call Fillfirmnumber1(ccboFirmnumber)
            Call clearctrl()
            If dtblMyData.Rows.Count > 0 Then
                ' Shows the row at the navigator's current position, passing its first two
                ' columns.
                Call DisplayData(dtblMyData.Rows(dnFillDisplay.Position()).Item(0).ToString, dtblMyData.Rows(dnFillDisplay.Position()).Item(1).ToString)
            End If

            com.LD_EnableChange(Me, False)

            ' Buttons whose Tag equals gconLdAdd start disabled and all others enabled; btn is
            ' typed as Object, so Tag and Enabled are resolved late-bound.
            For Each btn As Object In brMainMenu.Items
                If btn.Tag = gconLdAdd Then
                    btn.Enabled = False
                Else
                    btn.Enabled = True
                End If
            Next
            com.LD_DisableCloseButton(Me.Handle)
            ' The financial year comes from pcfinyear and cannot be edited.
            ctxtfinyear.Text = pcfinyear
            ctxtfinyear.Enabled = False
            WaitForm.Instance("Please Wait ...", Nothing) = False

        Catch ex As Exception
            SetErrorMsg(ex, Me)
        End Try

    End Sub
#End Region

#Region "Form  Common function Load&Show gridData"

    ''' <summary>
    ''' Items are cleared first, so repeated calls do not duplicate firm numbers; each row's
    ''' firmnumber value is added as text.
    ''' </summary>
    Public Sub Fillfirmnumber1(ByVal ccboFirmnumber As DevExpress.XtraEditors.CheckedComboBoxEdit)
        Try
            ccboFirmnumber.Properties.Items.Clear()
            Dim dtblfirmnum As DataTable = New DataTable
            Dim pcFirmList As String = ""
            Dim pcGetfirmnumber As String = ""

            ' Variant 1 is used, with the current mode passed along.
            pcGetfirmnumber = clsHolidaymaster.getHolidayfirmnumber(nFinYear, 1, nHolidayindex, DBConn)
            dtblfirmnum = FillData(pcGetfirmnumber, DBConn)
            If dtblfirmnum IsNot Nothing Then
                If dtblfirmnum.Rows.Count > 0 Then
                    For c As Integer = 0 To dtblfirmnum.Rows.Count - 1
                        ccboFirmnumber.Properties.Items.Add(IIf(IsDBNull(dtblfirmnum.Rows(c)("firmnumber").ToString), "", dtblfirmnum.Rows(c)("firmnumber").ToString))
                    Next c
                End If
            End If
            ccboFirmnumber.Properties.Appearance.Font = New System.Drawing.Font("Arial Rounded MT Bold", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Catch ex As Exception
            ' Errors are reported without an owner form.
            SetErrorMsg(ex, Nothing)
        End Try
    End Sub
    ''' <summary>
    ''' Loads the mode's holiday list (codes 7, 8, 9) and rebinds the navigator to it.
    ''' </summary>
    Private Sub DisplayGridvalues()
        Try

            Dim pcgetholidaymasterlist As String = ""
            Dim pcgetblanklist As String = ""
            If nHolidayindex = 1 Then
                pcgetholidaymasterlist = clsHolidaymaster.getHolidaymaster(nFinYear, 7, "", "", DBConn) 'Share marketcode Holiday
            ElseIf nHolidayindex = 2 Then
                pcgetholidaymasterlist = clsHolidaymaster.getHolidaymaster(nFinYear, 8, "", "", DBConn)
            ElseIf nHolidayindex = 3 Then
                pcgetholidaymasterlist = clsHolidaymaster.getHolidaymaster(nFinYear, 9, "", "", DBConn) 'IPO MarketCode
            End If


            ' The empty pcgetblanklist is passed through as the extra argument.
            dtblMyData = GetServerData(pcgetholidaymasterlist, pcServiceUrl, pcLoginUser, pcSessionToken(0), pcgetblanklist, DBConn)
            ' Binding the DefaultView lets navigator positions map directly to dtblMyData rows.
            Me.dnFillDisplay.DataSource = dtblMyData.DefaultView

        Catch ex As Exception
            SetErrorMsg(ex, Me)
        End Try
    End Sub

#End Region


End Class
