' Loads a table of FATCA modification records into a data navigator when the form opens, shows the
' first record, and lets the navigator buttons redisplay other rows of that same table.
' funcLoadTableNames fills the shared dttable field, and both the Load handler and the navigator
' handler read it, so it must run before any navigation. Closing is cancelled while isDataLoaded
' is False. Option Compare Text makes this file's string comparisons, such as the caption checks,
' ignore case.
Option Compare Text

Partial Public Class FrmFatcaModification
    Inherits DevExpress.XtraEditors.XtraForm

    Dim clsToolBar As New LDToolBar
    Dim clsCommonFunctions As New LDcommonFunctions
    Dim dttable As DataTable
    Dim isDataLoaded As Boolean
    Dim objsession As New TORVEDOR.clsModification

    Private Sub FrmFatcaModificationDetails_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Try
            ' The close is cancelled while isDataLoaded is False, but gblFuncAllocateMenuID still
            ' runs whether or not the form closes.
            If isDataLoaded = False Then
                e.Cancel = True
            End If
            gblFuncAllocateMenuID()
        Catch ex As Exception

            gblFuncPME(ex, Me)

        End Try
    End Sub

    Private Sub FrmFatcaModificationDetails_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        clsCommonFunctions.LD_DisableCloseButton(Me.Handle)
        Dim str As String = String.Empty
        Me.Top = 0
        Me.Left = 0

        Try

            Me.KeyPreview = True

            Me.brMainMenu.Images = (Me.ImgBankMaster)

            Dim arrytoolbar As New ArrayList
            Dim strtoolbar As String = ""

            arrytoolbar.Add("Super User")
            arrytoolbar.Add("Master Level")
            arrytoolbar.Add("All Master Dp Id Access")
            arrytoolbar.Add("Modification fields level")
            arrytoolbar.Add("All Modification level Access")
            arrytoolbar.Add("Add New - Pan Wise Modify")

            ' The six captions above are handed to LD_ToolBar together with the main menu bar and
            ' Bar2.
            clsToolBar.LD_ToolBar(Me, brMainMenu, Bar2, arrytoolbar)
            clsCommonFunctions.LD_EnableChange(Me, False)

            Me.ctxtclientcode.Enabled = True

            For Each RbbmMenu As Object In Me.brMainMenu.Items
                ' Only the new-client item is hidden. Every item's Name is then set to its
                ' caption, ampersand included.
                If RbbmMenu.Caption = "&New Client FATCA Details" Then
                    RbbmMenu.Visible = False
                Else
                    RbbmMenu.Visible = True
                End If
                RbbmMenu.Name = RbbmMenu.Caption
            Next

            Me.cmdTransmit.Enabled = False

            funcLoadTableNames()
            'set account type discription in list edit autoload
            Me.FillUccCategoryLookup(UsrFATCADet1.leFatcaUccCategory)
            Me.FillUccCategoryLookup(UsrFATCADet1.leFatcaSHUccCategory)
            Me.FillUccCategoryLookup(UsrFATCADet1.leFatcaTHUccCategory)
            Me.UsrFATCADet1.tabFatcaDetails.SelectedTabPageIndex = 0
            WaitForm.Instance.Visible = False

            ' Column 0 of the first row is the key passed to DisplayRecord. An empty table leaves
            ' the controls unfilled.
            If dttable.Rows.Count > 0 Then
                Me.DisplayRecord(dttable.Rows(0)(0).ToString())
            End If

            'Made changes in pan specific modify screen
            If garrMenuAccess(16) = "Add New - Pan Wise Modify" Then
                Me.pnlPANWiseModify.Visible = True
            End If

            gblFuncAllocateMenuID()

        Catch ex As Exception

            gblFuncPME(ex, Me)

        End Try

    End Sub

    Private Sub funcLoadTableNames()

        Try
            ' Cleared first, so if the query below throws, the field holds no table rather than an
            ' earlier one.
            dttable = Nothing
            Dim StrErrmsg As String = ""

            Dim str As String = ""
            ' getFatcaModification builds a query string for the first page. gdsDataSet then runs
            ' it with the paging limits and the first search criterion to produce the table.
            str = objsession.getFatcaModification(gblIntConnection, gblSearchExactPageIndicator.FirstPage, "", "", "", CStr(gintMachineLicenseID), CStr(1), gblFuncClientAccessType("M", "B"), "", gstrConString)
            dttable = gdsDataSet(str, gintMaxRecord, gintMultiplier, garrSearchCriteria(0), StrErrmsg, gstrConString)

            Me.DnFillDisplay.DataSource = dttable

        Catch ex As Exception
            gblFuncPME(ex, Me)

        End Try
    End Sub

    Private Sub DnFillDisplay_ButtonClick(sender As Object, e As DevExpress.XtraEditors.NavigatorButtonClickEventArgs) Handles DnFillDisplay.ButtonClick
        Try
            Dim intPos As Integer
            intPos = Me.DnFillDisplay.Position

            ' The position starts from the navigator's own, and the page buttons step one row. For
            ' example, with 5 rows at position 4, NextPage gives 5, which fails the bound check,
            ' so nothing is redrawn.
            Select Case e.Button.ButtonType.ToString
                Case "First" : intPos = 0
                Case "Last" : intPos = Me.dttable.Rows.Count - 1
                Case "NextPage" : intPos = intPos + 1
                Case "PrevPage" : intPos = intPos - 1
            End Select
            ' Any other button keeps the current position, so that row is cleared and redisplayed.
            If intPos >= 0 And intPos <= Me.dttable.Rows.Count - 1 Then
                clsCommonFunctions.LD_ClearControls(Me)
                Me.DisplayRecord(Me.dttable.Rows(intPos)(0).ToString())
            End If

        Catch ex As Exception
            gblFuncPME(ex, Me)
        End Try
    End Sub


    Private Event EnableReject As SendEnableForReject
    Private Event EnableAuthorise As SendEnableForAuthorise
    Private Event EnableModified As sendDisableModified
    Private Event EnableModification As SendDisableForModified
    Private Event EnableTransmit As SendDisableForTransmit
    Private Event EnableTransmitAll As SendDisableForTransmitAll
End Class
