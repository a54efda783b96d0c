' Saves or deletes back-office terminal parameters through a stored procedure, and looks up client
' codes for the selected firms. GetProcedure turns the form's controls into a list of named
' parameters. On a "99" result it reloads the navigator, the grids and the displayed record.
' GetClientCode turns the firm list into an SQL IN clause, shows a search dialog, and copies the
' chosen code and name into the field pair named by Sender. Both methods branch on mcuact ("I" for
' insert), which must be set before they run; Option Compare Text makes string comparisons
' case-insensitive.
Option Compare Text

Imports DevExpress.XtraEditors

Partial Public Class FrmLdBackOfficeTerminal
    Inherits DevExpress.XtraEditors.XtraForm
    Implements IMenuDetails

    Private Delegate Sub frmAddEventHandler()
    Private Delegate Sub frmBrowseEventHandler()
    Private Delegate Sub frmDeleteEventHandler()
    Private Delegate Sub frmEditEventHandler()
    Private Delegate Sub frmExcelEventHandler()
    Private Delegate Sub frmExitEventHandler()
    Private Delegate Sub frmFindEventHandler()
    Private Delegate Sub frmSaveEventHandler()

    Private Sub GetProcedure()
        Try
            Me.GrVwFirmNumber.FocusedRowHandle = Me.GrVwFirmNumber.RowCount
            Dim lcfirmnumber As String = ""
            For itemRow As Integer = 0 To Me.GrVwFirmNumber.RowCount - 1
                ' Only rows whose Select cell equals 1 add their firm to the list used when not
                ' inserting.
                If Me.GrVwFirmNumber.GetRowCellValue(itemRow, "Select") = 1 Then
                    ' The firm number is read from the grid row itself, so sorting or filtering
                    ' the grid does not change the firm read. Each number is followed by a
                    ' comma, e.g. "3,7,".
                    lcfirmnumber = lcfirmnumber & Me.GrVwFirmNumber.GetDataRow(itemRow).Item("FirmNumber").ToString & ","
                End If
            Next
            ' Any mode other than "I" gets the deleting caption.
            If mcuact = "I" Then
                WaitForm.Instance.Caption = "Saving..."
            Else
                WaitForm.Instance.Caption = "Deleting..."
            End If
            Dim lcResult As String = ""
            Dim arList As New ArrayList
            ' This first entry has nothing after its marker; every other entry joins a parameter
            ' name, the same marker and a value taken from a control.
            arList.Add("Oresult¥O¥C¥")
            arList.Add("mcuact" & "¥I¥C¥" & mcuact)
            If mcuact = "I" Then
                ' On insert the firms come from the checked combo instead of the grid, with the
                ' same trailing comma as the grid list.
                arList.Add("icFirmnumber" & "¥I¥C¥" & CmbFirmNumber.EditValue.ToString.Replace(", ", ",") & ",")
            Else
                arList.Add("icFirmnumber" & "¥I¥C¥" & lcfirmnumber)
            End If
            arList.Add("icExchcode" & "¥I¥C¥" & leexchangeCode.Text.Trim)
            arList.Add("icTerminalnumber" & "¥I¥C¥" & cTxtTerminalNo.Text.Trim)
            ' A checked box is sent as "Y", anything else as "N".
            arList.Add("icInternetTerminal" & "¥I¥C¥" & IIf(ChkInternalTerminal.EditValue = True, "Y", "N"))
            ' The flag depends only on whether the include/exclude box is empty; its code is sent
            ' separately below.
            If cTxtIncludeExcludeCode.Text = "" Then
                arList.Add("icIncludeExclude" & "¥I¥C¥" & "0")
            Else
                arList.Add("icIncludeExclude" & "¥I¥C¥" & "1")
            End If
            arList.Add("icIncExclcode" & "¥I¥C¥" & cTxtIncludeExcludeCode.Text.Trim)
            If cTxtJobbingClient.Text = "" Then
                ' An empty jobbing client is sent as a single space rather than an empty value.
                arList.Add("icClientocode" & "¥I¥C¥" & " ")
            Else
                arList.Add("icClientocode" & "¥I¥C¥" & cTxtJobbingClient.Text.Trim)
            End If
            arList.Add("icDelcharincode" & "¥I¥C¥" & cTxtdelCharInCode.Text.Trim)
            arList.Add("icDelcharappearance" & "¥I¥C¥" & CmbcharAppearanceIncode.Text.Trim)
            arList.Add("icDelcode" & "¥I¥C¥" & cTxtDeliveryCode.Text.ToString.Trim)
            arList.Add("icParticularProduct" & "¥I¥C¥")
            ' A null product category makes ToString throw, which the Catch below handles.
            arList.Add("inProductcode" & "¥I¥C¥" & LeProductCategory.EditValue.ToString)
            arList.Add("inLeftcharacters" & "¥I¥C¥" & SPLeftChar.Text.Trim)
            arList.Add("inRightcharacters" & "¥I¥C¥" & SpRightChar.Text.Trim)
            If cTxtBlankCode.Text = "" Then
                ' An empty blank code is sent as two spaces.
                arList.Add("icBlankocode" & "¥I¥C¥" & "  ")
            Else
                arList.Add("icBlankocode" & "¥I¥C¥" & cTxtBlankCode.Text.Trim)
            End If
            ' This replaces the Saving/Deleting caption set above before the procedure runs.
            WaitForm.Instance.Caption = "Loading..."
            lcResult = LD_ExecProcedure("ZENSATRO.Sp_LdTerminalParameters", arList, gcUserId, gcUserPass, gcDataString(0), 1L)
            Dim lccommandResult As String = lcResult
            ' The first two characters of the result are a status and the message starts at index
            ' 3. Both branches show the message, but only "99" refreshes the form; a result
            ' shorter than two characters throws into the Catch.
            If Not lccommandResult.Substring(0, 2) = "99" Then
                XtraMessageBox.Show(lccommandResult.Substring(3), "ZENSATRO - Back Office Terminal", MessageBoxButtons.OK)
            Else
                XtraMessageBox.Show(lccommandResult.Substring(3), "ZENSATRO - Back Office Terminal", MessageBoxButtons.OK)
                Me.DnFillDisplay1.Enabled = True
                moldCommonFunction.LD_EnableChange(Me, False)
                moldToolBar.LD_EnableDisableToolBar(LDBarManager, "Save")
                GetDataNavigator()
                GetGridDetails()
                GetFirmNumberGrid(cTxtTerminalNo.Text, Nothing)
                ' After a delete the removed terminal can no longer be shown, so the first
                ' navigator row is displayed instead.
                If mcuact = "D" Then
                    DisplayRecords(moDtDataNavigator.Rows(0)("termin"))
                Else
                    DisplayRecords(cTxtTerminalNo.Text)
                End If
                ' Switching to "R" ends insert/delete mode, so later calls use the stored firm
                ' list in moFirm.
                mcuact = "R"
            End If
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub
    Private Sub GetClientCode(ByVal Sender As String)
        Try
            Dim pcFirmS As String = ""

            Dim nfirmnumber As Integer = 0


            ' The checked combo joins firms with ", ", so "3, 7" becomes "3,7,".
            pcFirmS = If(CmbFirmNumber.EditValue Is Nothing, "", CmbFirmNumber.EditValue.ToString.Replace(", ", ",") & ",")
            ' Insert mode uses the combo's firms; other modes use moFirm, which is expected in the
            ' same comma-terminated form.
            Dim lcFirmList As String = If(mcuact = "I", pcFirmS, moFirm)
            If lcFirmList IsNot Nothing Then
                ' Empty entries are dropped, so "3,7," counts as 2 and "" counts as 0.
                nfirmnumber = lcFirmList.Split(New Char() {","c}, StringSplitOptions.RemoveEmptyEntries).Length
            End If
            Dim frm As New frmCommonSearch
            pHelpon = ""
            Dim lcclientcde As String = ""
            lcclientcde = lcclientcde & " select ldfibs.oowncode as ""Clinet Code"",ldfibs.fibsacct as ""Client Name"" from  Ldfibs@Cmldlink" &
            " where ldfibs.code like 'In%' and  ldfibs.firmnumber in "
            ' Several firms: the trailing comma is cut, quotes are doubled and commas become
            ' "','", so "3,7," gives ('3','7').
            If nfirmnumber > 1 Then
                If mcuact = "I" Then
                    lcclientcde = lcclientcde & String.Format("('{0}')", pcFirmS.Substring(0, pcFirmS.Length - 1).Replace("'", "''").Replace(",", "','"))
                Else

                    lcclientcde = lcclientcde & String.Format("('{0}')", moFirm.Substring(0, moFirm.Length - 1).Replace("'", "''").Replace(",", "','"))
                End If

            Else ' check for the single firmnumber
                ' One or no firm: every comma is removed, so "3," gives ('3') and an empty list
                ' gives ('').
                If mcuact = "I" Then
                    lcclientcde = lcclientcde & String.Format("('{0}')", Replace(Replace(pcFirmS, ",", ""), "'", "''"))
                Else

                    lcclientcde = lcclientcde & String.Format("('{0}')", Replace(Replace(moFirm, ",", ""), "'", "''"))
                End If

            End If

            With frm

                .pcSearchFormCap = " Find : Client Code"
                .StartPosition = FormStartPosition.CenterScreen
                .SearchSQL = lcclientcde
                ' Each field entry pairs a display caption with its column, and entries are
                ' separated by ¥.
                .SearchFiledsList = "Clinet Code§ldfibs.oowncode¥Client Name§ldfibs.fibsacct"
                .ShowDialog()
            End With
            Dim lcstring() As String
            ' The dialog returns code and name separated by ¥. An empty return string means
            ' nothing was chosen, and then no field changes.
            lcstring = Split(frm.pcSearchRetString, "¥")
            If Not frm.pcSearchRetString = "" Then
                ' Sender holds the name of the text box that started the search. It decides which
                ' code box and name box are filled.
                If Sender = "cTxtJobbingClient" Then
                    cTxtJobbingClient.Text = lcstring(0)
                    cTxtJobbingClientName.Text = lcstring(1)
                ElseIf Sender = "cTxtDeliveryCode" Then
                    cTxtDeliveryCode.Text = lcstring(0)
                    cTxtDeliveryClientName.Text = lcstring(1)
                ElseIf Sender = "cTxtBlankCode" Then
                    cTxtBlankCode.Text = lcstring(0)
                    cTxtProClientName.Text = lcstring(1)
                End If
            End If
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub


    ''' <summary>
    ''' Gives the IMenuDetails caller the menu item tied to this form.
    ''' </summary>
    Public ReadOnly Property Menu() As DevExpress.XtraBars.BarButtonItem Implements IMenuDetails.Menu
        Get
            Return frmMenu.mnuLdBackOfficeTerminal
        End Get
    End Property
End Class
