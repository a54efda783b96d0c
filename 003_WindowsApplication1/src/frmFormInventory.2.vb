' Handles the inventory form's toolbar actions: starting a new record, browsing for one, printing,
' editing, loading detail rows, and guarding form close. Each handler runs when its request event
' is raised. New, print and edit first pass a user security check on the same form and module
' names, and stop silently if it fails. New, edit and print set the shared cEditFlag to "Add",
' "Edit" or "Print". Browse and fillinventorydetails both fill from getfrminventory queries and
' drive the DNFillDisplayinventory navigator. Option Compare Text makes string comparisons such as
' l.Name = "New" ignore case.
Option Compare Text
Imports DevExpress.XtraEditors
Imports CCMService.Entity
Imports DevExpress.XtraGrid
Imports TORVEDOR
Partial Public Class frmFormInventory
    Inherits DevExpress.XtraEditors.XtraForm

    Private Event SaveRequested As SaveRequestedHandler
    Private Event DeleteRequested As DeleteRequestedHandler
    Private Event BrowseRequested As BrowseRequestedHandler
    Private Event CopyRequested As CopyRequestedHandler
    Private Event ClearRequested As ClearRequestedHandler
    Private Event CloseRequested As CloseRequestedHandler

    Private Sub frmFormInventory_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Try
            ' Any close attempt, including the window's close button, is cancelled while
            ' lcCloseStatus is False, so the form closes only after that flag is set True.
            If lcCloseStatus = False Then
                e.Cancel = True
            End If
        Catch ex As Exception
            LD_ShowError(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' Resets the form for a new record. The user can enter only data fields, because the document
    ''' number, date, document type and total are set by the code and locked.
    ''' </summary>
    Private Sub newinventory() Handles Me.NewRequested
        Dim lcFormName As String = ("RegStatistics")
        Dim lcModuleName As String = ("ZENSATRO_ST_FormInventory")

        If LD_CheckUserSec(lcFormName, lcModuleName) = False Then
            Exit Sub
        End If

        Try
            LD_ClearControls(Me)
            LD_EnableChange(Me, True)
            DNFillDisplayinventory.Enabled = False
            ntxtinvinwardno.Enabled = False
            ddpinvinward.Enabled = False

            ' The date defaults to the current moment and is locked, so a new record always
            ' carries its creation date.
            ddpinvinward.DateTime = System.DateTime.Now
            ctxtinvinwdoctype.Text = "LICENSE"
            ctxtinvinwdoctype.Enabled = False
            ntxtinvinwtotalforms.Enabled = False
            Call clearinventorygrid()

            cEditFlag = "Add"
            Call newinventorydetails()
            ' The whole toolbar is disabled first, then the loop turns New and Save off again by
            ' name.
            LD_EnableDisableToolBar(brMainMenu, "DISABLE")
            For Each l In brMainMenu.Items
                If (l.Name = "New" Or l.Name = "Save") Then

                    l.Enabled = False
                End If
            Next
            ' The Boolean result of Focus is not used; the call only puts the cursor in leactype.
            Dim l2 As Boolean = leactype.Focus()
            ntxtinvinwtotalforms.Enabled = False
            grvwinventory.OptionsBehavior.Editable = True
        Catch ex As Exception
            LD_ShowError(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' Unlike the other handlers, browse runs no security check. Query mode 1 builds the browse
    ''' list.
    ''' </summary>
    Private Sub callbrowse() Handles Me.BrowseRequested

        Try
            Dim oFrm As New FrmCommonBrowse
            Dim pcBrowQuery As String = ""

            pcBrowQuery = getfrminventory(pcZensatroString, 1, "", "", pcZensatroBDir)

            With oFrm
                .pcBrowFormCap = "Browse of Inventory Details  " + Text
                .Width = 500
                .grvwBrowse.OptionsView.ColumnAutoWidth = True
                .pcBrowQuery = pcBrowQuery
                .pcBrowseInputString = "hai"

                Dim lcDialogResponse As System.Windows.Forms.DialogResult
                lcDialogResponse = .ShowDialog(Me)

                ' An empty return string means nothing was picked, so the displayed record and the
                ' navigator stay as they were.
                If .pcBrowRetString = String.Empty Then
                    Exit Sub
                End If
            End With

            displayinventorydetails(oFrm.pcBrowRetString)
            ' The chosen record is displayed first, then the navigator moves to the position the
            ' browse form reports.
            DNFillDisplayinventory.Position = CInt(oFrm.pnNetPosition)

        Catch ex As Exception
            LD_ShowError(ex, Me)
        End Try


    End Sub
    Private Sub callprint() Handles Me.PrintRequested
        Dim lcFormName As String = ("RegStatistics")
        Dim lcModuleName As String = ("ZENSATRO_ST_FormInventory")

        If LD_CheckUserSec(lcFormName, lcModuleName) = False Then
            Exit Sub
        End If

        Try
            Dim pcMessageString As String = ""
            Dim pcReturnString As String = ""
            pcMessageString = ""
            ' The header file is deleted before it is opened for Append, so each print starts from
            ' a one-line file instead of adding to an old one.
            stkinfile = "Detailsreg.txt"
            Dim filename As String = pcPublicReportDir + stkinfile

            If System.IO.File.Exists(filename) = True Then
                Kill(filename)
            End If

            FileOpen(1, filename, Microsoft.VisualBasic.OpenMode.Append)
            Print(1, "Vertical LICENSE TABLE")
            FileClose(1)

            Dim lcMessageString As String

            lcMessageString = CStr(DevExpress.XtraEditors.XtraMessageBox.Show("Do you want to Print the Reports Displayed", ("Inventory Details " + Text), (MessageBoxButtons.YesNoCancel)))
            cEditFlag = "Print"

            Dim oParameters As New ArrayList

            ' Yes builds the parameter list and opens the report, No returns with no further
            ' action, and Cancel only refreshes the print spool.
            If lcMessageString = vbYes Then
                WaitForm.Instance("loading", Me) = True
                Dim OreportParam As String
                With oParameters
                    .Add("mode=Print")
                    .Add("editflag=" + cEditFlag)
                    ' Val reads leading digits only, so "0012" sends 12 and blank or non-numeric
                    ' text sends 0.
                    .Add("manualdocnum=" + CStr(Val(ntxtinvinwardno.Text.ToString().Trim())))
                    ' The date is sent as day, abbreviated month name and four-digit year,
                    ' separated by slashes.
                    .Add("invinwarddocdate=" + ddpinvinward.DateTime.ToString("dd/MMM/yyyy"))
                    .Add("invinwseries=" + ctxtinvinwseries.Text)
                    ' & is used because GetColumnValue returns an Object, which the concatenation
                    ' turns into text.
                    .Add("wayname=" & leactype.GetColumnValue("list_itemvalue"))
                    .Add("invinwdoctype=" + UCase(ctxtinvinwdoctype.Text))
                    .Add("loggedinuser=" + pcZensatroUName)
                    .Add("filename=" + stkinfile)
                    .Add("frmPermission=" + pcFormPermission)
                End With
                ' The wait form is closed before the report window opens.
                WaitForm.Instance("done", Nothing) = False

                OreportParam = ""
                OreportParam = CStr(LD_OpenWindowReportBox("ZENSATRO_ST_FormInventory", oParameters, pcZensatroUName, pcZensatroPassword, zensatroAuthen(0), 1))
                refreshprintspool()
            ElseIf lcMessageString = vbNo Then
                Exit Sub
            ElseIf lcMessageString = vbCancel Then
                refreshprintspool()
            End If

        Catch ex As Exception
            LD_ShowError(ex, Me)
        End Try


    End Sub

    ''' <summary>
    ''' Enters edit mode without clearing the fields. New and Save stay disabled, and the number,
    ''' date, type and total remain locked so the record's identity cannot change.
    ''' </summary>
    Private Sub editinventorydetails() Handles Me.EditRequested
        Dim lcFormName As String = ("RegStatistics")
        Dim lcModuleName As String = ("ZENSATRO_ST_FormInventory")

        If LD_CheckUserSec(lcFormName, lcModuleName) = False Then
            Exit Sub
        End If

        Try
            cEditFlag = "Edit"
            LD_EnableChange(Me, True)
            LD_EnableDisableToolBar(brMainMenu, "ENABLE")
            For Each l In brMainMenu.Items
                If (l.Name = "New" Or l.Name = "Save") Then
                    l.Enabled = False
                End If
            Next
            ddpinvinward.Enabled = False
            ctxtinvinwdoctype.Enabled = False
            ntxtinvinwtotalforms.Enabled = False
            ntxtinvinwardno.Enabled = False
            grvwinventory.OptionsBehavior.Editable = True
        Catch ex As Exception
            LD_ShowError(ex, Me)
        End Try
    End Sub

    Private Sub fillinventorydetails()


        Try
            Dim lcReturnString As String = ""

            ' Query mode 2 fetches the detail rows, while browse uses mode 1 with the same
            ' connection values.
            dtinventorydetails = LD_BrowseGridReturnDataTable(getfrminventory(pcZensatroString, 2, "", "", pcZensatroBDir), pcZensatroUName, pcZensatroPassword, zensatroAuthen(0), lcReturnString, pcZensatroBDir)
            If Not dtinventorydetails Is Nothing Then
                ' A missing result leaves the navigator bound to its earlier data.
                DNFillDisplayinventory.DataSource = dtinventorydetails.DefaultView
            End If
        Catch ex As Exception
            LD_ShowError(ex, Me)
        End Try
    End Sub
End Class
