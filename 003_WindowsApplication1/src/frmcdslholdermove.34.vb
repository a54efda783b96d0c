' Loads code lists from the TK_UCC_CODE table into two lookup editors on the loUsrFATCADet
' control, and handles the form's keyboard shortcuts. Each of the four fill routines builds a
' filtered query and encrypts it when gcPassEncryption is "True". It then fetches rows through
' GetDataTable with the shared connection settings and binds them. Two routines fill one editor
' and two fill the other, so whichever runs last decides that editor's list. The KeyDown handler
' branches on strFormModuleName and on IsEventFired. Option Compare Text makes every string
' comparison here case-insensitive, so "add" matches "Add".
Option Compare Text

Imports WindowsApplication1.CDSLModule
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.Utils
Imports WindowsApplication1.Savedata
Imports WindowsApplication1.Display
Imports DevExpress.XtraPrinting
Imports WindowsApplication1.CTS.Entity
Imports TORVEDOR
Imports DevExpress.XtraTabbedMdi
Imports CCMService.Common

Partial Public Class frmcdslholdermove
    Inherits DevExpress.XtraEditors.XtraForm


    ''' <summary>
    ''' Set by Ctrl+C in KeyDown. While it is true, the next Escape only clears it and skips
    ''' disabling validation and the reset. For example, Ctrl+C then Escape leaves the form as it
    ''' is, and a second Escape resets it.
    ''' </summary>
    Private IsEventFired As Boolean
    ''' <summary>
    ''' KeyDown compares this with "" and "Add". When it is empty, the Ctrl shortcuts for modify,
    ''' delete, picture copy, browse and Ctrl+C apply, and F10 opens quick search. Otherwise only
    ''' Ctrl+S is handled among the Ctrl keys.
    ''' </summary>
    Friend strFormModuleName As String
    ''' <summary>
    ''' Raised with no arguments on Ctrl+X, and only while strFormModuleName is empty.
    ''' </summary>
    Public Event PictureCopy As PictureCopyEventHandler

    ''' <summary>
    ''' Binds leFatcaFFiCategory to STATCD09 rows with UCC_STATUS '0' under UCC_CDSL '2412764',
    ''' sorted by UCC_CODE. FillFatcaNonffiCategoryNFI binds the same editor with another filter, so
    ''' calling one after the other replaces the list.
    ''' </summary>
    Sub FillFatcaNonffiCategoryFI()
        Dim strfatcafi As String = ""
        Dim lsczfatcafi As String = ""
        Try
            strfatcafi = "SELECT *  from TK_UCC_CODE WHERE UCC_CDSL= '2412764'"
            strfatcafi = strfatcafi & "  AND UCC_STATUS= '0'"
            strfatcafi = strfatcafi & " AND UCC_ELEMENT_NAME='STATCD09' ORDER BY UCC_CODE "

            ' The flag text "True" in any case triggers encryption. A marker and a Rnd() value in
            ' [0,1) are appended to the query, and the whole string is then encrypted. The same
            ' flag is passed to GetDataTable along with the text.
            If (gcPassEncryption = "True") Then
                RANDOMKEY = Rnd()
                Logger.WriteLog(LogCategory.ActionError, "Before encrypt" & strfatcafi)
                strfatcafi = strfatcafi & "YOUR_SQL_COMMAND_KEY" & RANDOMKEY
                strfatcafi = CommonCryptoEngine.EncryptSql(strfatcafi, "YOUR_SQL_ENCRYPTION_KEY")
                Logger.WriteLog(LogCategory.ActionError, "AAFCTCDSLRE001Encrypt : " & strfatcafi)
            End If

            With Me.loUsrFATCADet.leFatcaFFiCategory
                ' The table's DefaultView is bound, so the popup lists rows in the order returned
                ' by the ORDER BY. lsczfatcafi is passed as an empty string.
                .Properties.DataSource = GetDataTable(strfatcafi, gcConnectionString, gcDatabaseType, gcServiceUrls(0), lsczfatcafi, gcPassEncryption).DefaultView
                .Properties.ShowPopupShadow = False
                .Properties.SearchMode = SearchMode.AutoComplete
                .Properties.ShowDropDown = ShowDropDown.SingleClick
                .Properties.CloseUpKey = New KeyShortcut(Keys.Space)

                ' Columns are added only on the first fill. Repeated calls, including the NFI
                ' routine on this same editor, reuse the existing columns instead of duplicating
                ' them.
                If .Properties.Columns.Count = 0 Then
                    .Properties.Columns.Add(New LookUpColumnInfo("UCC_CODE", 20, "UCC_CODE"))
                    .Properties.Columns.Add(New LookUpColumnInfo("UCC_DESCR", 20, "UCC_DESCR"))
                End If

                .Properties.DisplayMember = "UCC_DESCR"
                ' Display and value are both the description, so EditValue holds UCC_DESCR text
                ' rather than UCC_CODE. Code that reads this editor gets descriptions.
                .Properties.ValueMember = "UCC_DESCR"
                ' The code column stays defined but hidden, so users see and search descriptions
                ' only. With HideTextEditor the editor works as a pick-only list.
                .Properties.Columns.Item("UCC_CODE").Visible = False
                .Properties.TextEditStyle = TextEditStyles.HideTextEditor
            End With
        Catch ex As Exception
            ' If GetDataTable throws, DataSource is never assigned and the editor keeps its
            ' earlier list and settings. The error is logged only.
            WriteExceptionLog(ex, Nothing)
        End Try
    End Sub
    ''' <summary>
    ''' Same steps as FillFatcaNonffiCategoryFI on the same editor, with these differences: UCC_CDSL
    ''' '2413259', element STATCD10, and codes '22', '221' and '222' excluded.
    ''' </summary>
    Sub FillFatcaNonffiCategoryNFI()
        Dim strFatcaNffi As String = ""
        Dim lsczfcNffi As String = ""

        Try
            strFatcaNffi = " SELECT *  from TK_UCC_CODE WHERE UCC_CDSL='2413259' "
            strFatcaNffi = strFatcaNffi & " AND UCC_STATUS= '0' "
            strFatcaNffi = strFatcaNffi & " AND UCC_ELEMENT_NAME='STATCD10'   "
            strFatcaNffi = strFatcaNffi & " and UCC_CODE  NOT  In ('22', '221', '222' )  "
            strFatcaNffi = strFatcaNffi & " ORDER BY UCC_CODE "

            If (gcPassEncryption = "True") Then
                RANDOMKEY = Rnd()
                Logger.WriteLog(LogCategory.ActionError, "Before encrypt" & strFatcaNffi)
                strFatcaNffi = strFatcaNffi & "YOUR_SQL_COMMAND_KEY" & RANDOMKEY
                strFatcaNffi = CommonCryptoEngine.EncryptSql(strFatcaNffi, "YOUR_SQL_ENCRYPTION_KEY")
                Logger.WriteLog(LogCategory.ActionError, "AAFCTCDSLRE001Encrypt : " & strFatcaNffi)
            End If

            With Me.loUsrFATCADet.leFatcaFFiCategory
                .Properties.DataSource = GetDataTable(strFatcaNffi, gcConnectionString, gcDatabaseType, gcServiceUrls(0), lsczfcNffi, gcPassEncryption).DefaultView
                .Properties.ShowPopupShadow = False
                .Properties.SearchMode = SearchMode.AutoComplete
                .Properties.ShowDropDown = ShowDropDown.SingleClick
                .Properties.CloseUpKey = New KeyShortcut(Keys.Space)
                If .Properties.Columns.Count = 0 Then
                    .Properties.Columns.Add(New LookUpColumnInfo("UCC_CODE", 20, "UCC_CODE"))
                    .Properties.Columns.Add(New LookUpColumnInfo("UCC_DESCR", 20, "UCC_DESCR"))
                End If

                .Properties.DisplayMember = "UCC_DESCR"
                .Properties.ValueMember = "UCC_DESCR"
                .Properties.Columns.Item("UCC_CODE").Visible = False
                .Properties.TextEditStyle = TextEditStyles.HideTextEditor
            End With
        Catch ex As Exception
            WriteExceptionLog(ex, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' Binds leFatcaEntityCategory to STATCD08 rows under UCC_CDSL '2414076', leaving out codes
    ''' '0203', '22', '221' and '222'. Display and value both use ENT_CATEG_UCC_DESCR.
    ''' </summary>
    Sub FillFatcaNonEntityCategoryFFI()
        Dim strFatcaEntityFFi As String = ""
        Dim lsczfcentitiyFFi As String = ""

        Try
            strFatcaEntityFFi = " SELECT *  from TK_UCC_CODE WHERE UCC_CDSL='2414076' "
            strFatcaEntityFFi = strFatcaEntityFFi & " AND UCC_STATUS= '0' "
            strFatcaEntityFFi = strFatcaEntityFFi & " AND UCC_ELEMENT_NAME='STATCD08' " ' STATUS CODE
            strFatcaEntityFFi = strFatcaEntityFFi & " and UCC_CODE  NOT  In ('0203', '22' ,'221' , '222')  " ' 203 Removed
            strFatcaEntityFFi = strFatcaEntityFFi & " ORDER BY UCC_CODE "

            If (gcPassEncryption = "True") Then
                RANDOMKEY = Rnd()
                Logger.WriteLog(LogCategory.ActionError, "Before encrypt" & strFatcaEntityFFi)
                strFatcaEntityFFi = strFatcaEntityFFi & "YOUR_SQL_COMMAND_KEY" & RANDOMKEY
                strFatcaEntityFFi = CommonCryptoEngine.EncryptSql(strFatcaEntityFFi, "YOUR_SQL_ENCRYPTION_KEY")
                Logger.WriteLog(LogCategory.ActionError, "AAFCTCDSLRE001Encrypt : " & strFatcaEntityFFi)
            End If

            With Me.loUsrFATCADet.leFatcaEntityCategory
                .Properties.DataSource = GetDataTable(strFatcaEntityFFi, gcConnectionString, gcDatabaseType, gcServiceUrls(0), lsczfcentitiyFFi, gcPassEncryption).DefaultView
                .Properties.ShowPopupShadow = False
                .Properties.SearchMode = SearchMode.AutoComplete
                .Properties.ShowDropDown = ShowDropDown.SingleClick
                .Properties.CloseUpKey = New KeyShortcut(Keys.Space)
                If .Properties.Columns.Count = 0 Then
                    ' These columns are wider (50) than in the UCC_CODE lists. They are added once
                    ' per editor and shared with FillFatcaNonEntityCategoryNFFI.
                    .Properties.Columns.Add(New LookUpColumnInfo("ENT_CATEG_UCC_CODE", 50, "ENT_CATEG_UCC_CODE"))
                    .Properties.Columns.Add(New LookUpColumnInfo("ENT_CATEG_UCC_DESCR", 50, "ENT_CATEG_UCC_DESCR"))
                End If

                .Properties.DisplayMember = "ENT_CATEG_UCC_DESCR"
                .Properties.ValueMember = "ENT_CATEG_UCC_DESCR"
                .Properties.Columns.Item("ENT_CATEG_UCC_CODE").Visible = False
                .Properties.TextEditStyle = TextEditStyles.HideTextEditor
            End With
        Catch ex As Exception
            WriteExceptionLog(ex, Nothing)
        End Try
    End Sub
    ''' <summary>
    ''' Rebinds leFatcaEntityCategory from STATCD09 rows under UCC_CDSL '2415051'. The IN list
    ''' limits the rows to the seven named codes. Each of those codes also passes the NOT IN and NOT
    ''' LIKE '4002%' tests; for example, '40010' passes all three.
    ''' </summary>
    Sub FillFatcaNonEntityCategoryNFFI()
        Dim strFatcaEntityNFFi As String = ""
        Dim lsczfcentitiyNFFi As String = ""
        Try
            strFatcaEntityNFFi = " SELECT *  from TK_UCC_CODE "
            strFatcaEntityNFFi = strFatcaEntityNFFi & " WHERE UCC_CDSL='2415051' "
            strFatcaEntityNFFi = strFatcaEntityNFFi & " AND UCC_STATUS= '0' "
            strFatcaEntityNFFi = strFatcaEntityNFFi & " AND UCC_ELEMENT_NAME='STATCD09' " ' STATUS CODE
            strFatcaEntityNFFi = strFatcaEntityNFFi & " and UCC_CODE  NOT  In ('221', '222')  "
            strFatcaEntityNFFi = strFatcaEntityNFFi & " AND UCC_CODE IN ( '4001','40010' , '40011','40012', '4003','40030', '04003') "
            strFatcaEntityNFFi = strFatcaEntityNFFi & " and UCC_CODE not like '4002%' "
            strFatcaEntityNFFi = strFatcaEntityNFFi & " ORDER BY UCC_CODE "

            If (gcPassEncryption = "True") Then
                RANDOMKEY = Rnd()
                Logger.WriteLog(LogCategory.ActionError, "Before encrypt" & strFatcaEntityNFFi)
                strFatcaEntityNFFi = strFatcaEntityNFFi & "YOUR_SQL_COMMAND_KEY" & RANDOMKEY
                strFatcaEntityNFFi = CommonCryptoEngine.EncryptSql(strFatcaEntityNFFi, "YOUR_SQL_ENCRYPTION_KEY")
                Logger.WriteLog(LogCategory.ActionError, "AAFCTCDSLRE001Encrypt : " & strFatcaEntityNFFi)
            End If

            With Me.loUsrFATCADet.leFatcaEntityCategory
                .Properties.DataSource = GetDataTable(strFatcaEntityNFFi, gcConnectionString, gcDatabaseType, gcServiceUrls(0), lsczfcentitiyNFFi, gcPassEncryption).DefaultView
                .Properties.ShowPopupShadow = False
                .Properties.SearchMode = SearchMode.AutoComplete
                .Properties.ShowDropDown = ShowDropDown.SingleClick
                .Properties.CloseUpKey = New KeyShortcut(Keys.Space)
                If .Properties.Columns.Count = 0 Then
                    .Properties.Columns.Add(New LookUpColumnInfo("ENT_CATEG_UCC_CODE", 50, "ENT_CATEG_UCC_CODE"))
                    .Properties.Columns.Add(New LookUpColumnInfo("ENT_CATEG_UCC_DESCR", 50, "ENT_CATEG_UCC_DESCR"))
                End If

                .Properties.DisplayMember = "ENT_CATEG_UCC_DESCR"
                .Properties.ValueMember = "ENT_CATEG_UCC_DESCR"
                .Properties.Columns.Item("ENT_CATEG_UCC_CODE").Visible = False
                .Properties.TextEditStyle = TextEditStyles.HideTextEditor
            End With
        Catch ex As Exception
            WriteExceptionLog(ex, Nothing)
        End Try
    End Sub
    ''' <summary>
    ''' Works in two guarded passes. The first covers Escape, the Ctrl shortcuts and re-enabling
    ''' validation. An exception in the first pass is logged and ends the handler before the F10
    ''' pass runs.
    ''' </summary>
    Private Sub frmcdslholdermove_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Dim strRterror As Object
        Dim strRttemp As Object
        Try
            strRttemp = Keys.ControlKey
            strRterror = Keys.Alt
            If e.KeyCode = Keys.Escape Then
                ' Escape with IsEventFired set only clears the flag. Otherwise both providers lose
                ' validation before any reset, and they are enabled again at the end of this pass.
                If (IsEventFired) Then
                    IsEventFired = False
                Else
                    '----when ESC is pressed, DxValidationProvider1 and loUsrGenInfo.DxValidationProvider1 validations are disabled. Please don't hide below code----
                    Me.DxValidationProvider1.DisableValidation()
                    Me.loUsrGenInfo.DxValidationProvider1.DisableValidation()
                    ' When strFormModuleName is empty, validation is restored and the handler
                    ' returns at once. Neither Initializeform nor the F10 pass runs for this
                    ' Escape.
                    If strFormModuleName = "" Then
                        Me.DxValidationProvider1.EnableValidation()
                        Me.loUsrGenInfo.DxValidationProvider1.EnableValidation()
                        Exit Sub
                    End If
                    ' In Add mode only, Serialise gets the form, the startup folder and FileUid()
                    ' as text before Initializeform runs. Other non-empty modes go straight to
                    ' Initializeform.
                    If strFormModuleName = "Add" Then
                        CCMFormSerialise.Serialise(Me, System.Windows.Forms.Application.StartupPath, CStr(FileUid()))
                    End If
                    Initializeform()
                End If

            ElseIf e.Control Then
                ' When strFormModuleName is empty, E, D, X and B call modify, delete, picture copy
                ' and browse. When it is not empty, only Ctrl+S reaches
                ' DisplayCDSLHoldermoveagent.
                If strFormModuleName = "" Then
                    If e.KeyCode = Keys.E Then
                        ModifyRecord()
                    ElseIf e.KeyCode = Keys.D Then
                        DeleteRecord()
                    ElseIf e.KeyCode = Keys.X Then
                        RaiseEvent PictureCopy()
                    ElseIf e.KeyCode = Keys.B Then
                        BrowseRecords()
                    ElseIf e.KeyCode = Keys.C Then
                        ' Ctrl+C only sets IsEventFired. Nothing else happens until the next
                        ' Escape clears it.
                        If Not IsEventFired Then
                            IsEventFired = True
                        End If
                    End If
                Else
                    If e.KeyCode = Keys.S Then
                        DisplayCDSLHoldermoveagent()
                    End If
                End If

            End If
            If e.KeyCode = Keys.F4 Then

            ElseIf e.KeyCode = Keys.F5 Then

            ElseIf e.KeyCode = Keys.F6 Then

            ElseIf e.KeyCode = Keys.F7 Then

            ElseIf e.KeyCode = Keys.F8 Then

            ElseIf e.KeyCode = Keys.F9 Then

            ElseIf e.KeyCode = Keys.F11 Then

            ElseIf e.KeyCode = Keys.F12 Then

            End If
            ' Runs for every Escape that reaches this point, including one that only cleared
            ' IsEventFired. Both providers therefore end up enabled whichever branch ran.
            If e.KeyCode = Keys.Escape Then
                Me.DxValidationProvider1.EnableValidation()
                Me.loUsrGenInfo.DxValidationProvider1.EnableValidation()
            End If
        Catch ex As Exception
            WriteExceptionLog(ex, Nothing)
            Exit Sub
        End Try

        Try
            ' F10 quick search is offered only when strFormModuleName is empty.
            If strFormModuleName <> "" Then
                Exit Sub
            End If


            If e.KeyCode = Keys.F10 Then
                Dim intrjRecFound As Integer = 0
                Dim strfndName As String = ""
                Dim strfndCriteria As String = ""
                STOREDPROC_SEARCH_NAME = strFormModuleName
                Dim objfrmquicksearch As New frmQuickSearch
                ' The action is registered with ActionAudit before the modal dialog opens. The
                ' dialog is disposed as soon as ShowDialog returns, whatever the result.
                ActionAudit.Instance.RegisterAction(ActionAudit.UserAction.QuickSearch, ApplicationEvent.EventName.mnuCdslholderchange)
                objfrmquicksearch.SendToBack()
                objfrmquicksearch.mcloption = "mnuCdslholder"
                Dim dd As DialogResult = objfrmquicksearch.ShowDialog()
                objfrmquicksearch.Dispose()

            End If
        Catch e1 As Exception
            ' Errors in the F10 pass are logged on their own, so they do not undo the Escape and
            ' Ctrl handling that already ran.
            WriteExceptionLog(e1, Nothing)
        End Try
    End Sub
End Class
