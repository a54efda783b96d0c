' Event handlers for a debarred-entity master form. Focusing a row in either grid reloads the
' details through DisplayRecords, and focusing a debarred-entity row also calls GetFirmNumberGrid.
' Add prepares the controls for a new record and sets mcUserAction to "I", and that flag stops
' grid focus changes from reloading data during an insert or update. Browse shows a query dialog
' and loads the record it returns. Closing is cancelled unless mbFormClose is True, and Option
' Compare Text makes every string comparison here case-insensitive.
Option Compare Text
Imports System
Imports System.ComponentModel
Imports DevExpress.XtraGrid.Views
Imports DevExpress.XtraGrid.Views.Grid
Imports System.Xml.Serialization
Imports System.Drawing
Partial Public Class frmLDDebarredEntityMaster
    Inherits DevExpress.XtraEditors.XtraForm

    Dim moLDCommonFunction As New LDcommonFunctions
    Dim moLdToolBar As New LDToolBar
    Dim moDataTable As New DataTable
    Dim moDataGrid As New DataTable
    Dim moDTFirmNumber As New DataTable
    Dim moccmToolTip As New CCMToolTipCtrl
    Dim moAllFirm As New DataTable
    ''' <summary>
    ''' moAllFirm is indexed by firm-grid row handle, so its row order must match the grid's rows.
    ''' </summary>
    Dim lcDeleteRow As String = ""

    Sub New()
        ' The wait form is registered for this form before the designer builds its controls.
        WaitForm.Instance("Loading...", Me) = True
        ' This call is required by the Windows Form Designer.
        InitializeComponent()
    End Sub
    Private Sub grVwFirmNumber_FocusedRowChanged(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Base.FocusedRowChangedEventArgs) Handles grVwFirmNumber.FocusedRowChanged
        Try
            ' Negative handles, where no data row is focused, are skipped.
            If grVwFirmNumber.FocusedRowHandle >= 0 Then
                DisplayRecords(cTxtEntityName.Text, Nothing, Nothing)
                ' The firm number is copied only when the Select cell equals 1, so handle 2 reads
                ' moAllFirm.Rows(2).
                If grVwFirmNumber.GetRowCellValue(grVwFirmNumber.FocusedRowHandle, "Select") = 1 Then
                    CmbFirmNumber.Text = moAllFirm.Rows(grVwFirmNumber.FocusedRowHandle).Item("Firm").ToString
                End If


            End If

        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub

    Private Sub frmLDDebarredEntityMaster_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        Try
            ' While mbFormClose is False, every close request, including the title-bar button, is
            ' cancelled.
            If mbFormClose = False Then
                e.Cancel = True
            End If
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub
    Private Sub grVwDebarredEntity_FocusedRowChanged1(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Base.FocusedRowChangedEventArgs) Handles grVwDebarredEntity.FocusedRowChanged
        Try
            ' During an insert ("I") or update ("U"), focus changes leave the edited fields
            ' untouched, and "i" also matches because of Option Compare Text.
            If mcUserAction <> "I" And mcUserAction <> "U" Then
                Dim rowHandle As Integer = grVwDebarredEntity.FocusedRowHandle
                ' A DBNull cell makes CStr throw, and CatchOperations then handles the error.
                Dim firmnumber As String = CStr(grVwDebarredEntity.GetRowCellValue(rowHandle, "Firm Number"))
                Dim entityname As String = CStr(grVwDebarredEntity.GetRowCellValue(rowHandle, "Entity Name"))
                Dim debarredcode As String = CStr(grVwDebarredEntity.GetRowCellValue(rowHandle, "Debarred Code"))
                DisplayRecords(debarredcode, firmnumber, entityname)
                GetFirmNumberGrid(debarredcode, entityname, firmnumber)
                ' This keeps the data navigator on the same position as the focused grid row.
                dnFillDisplay.Position = grVwDebarredEntity.FocusedRowHandle
            End If
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub
    Private Sub frmLDDebarredEntityMaster_frmAdd() Handles Me.frmAdd
        Try
            Dim lcFormName As String = "LdDebarredmasterAdd", lcSubFormName As String = " "
            ' If the role check fails, the form stays exactly as it was.
            If Checkrole(lcFormName, lcSubFormName) = True Then
                DtStartDate.Text = ""
                DtEndDate.Text = ""
                mcUserAction = "I"
                cTxtOtherActionBy.Enabled = False
                moLDCommonFunction.LD_EnableChange(Me, True)
                moLdToolBar.LD_EnableDisableToolBar(LDBarManager, "New")
                dnFillDisplay.Enabled = False
                CmbFirmNumber.Focus()
                For Each mo As Object In LDBarManager.Items
                    ' The Exit item is disabled while adding, matched by name through late
                    ' binding.
                    If mo.Name = "Exit" Then
                        mo.enabled = False
                    End If

                Next
                grConFirm.DataSource = Nothing
                CmbFirmNumber.Text = ""
                GetAllFirmNumber()
                ' Controls are cleared after the firm list loads, and the default dates are
                ' assigned after this clear.
                moLDCommonFunction.LD_ClearControls(Me)
                DtStartDate.DateTime = Today.Date
                ' The end date is built from its parts, so it does not depend on the current
                ' culture's day and month order.
                DtEndDate.DateTime = New Date(2999, 12, 31)
                ' The first tab is shown so the new record starts on its main page.
                TabbedControlGroup1.SelectedTabPageIndex = 0
            End If
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub
    Private Sub frmLDDebarredEntityMaster_frmBrowse() Handles Me.frmBrowse
        Try
            Dim lcselectquery As String
            Dim lcarrText() As String
            Dim mofrmBrowse As New FrmCommonBrowse
            lcselectquery = ""

            ' The first three columns must stay Debarred Code, Firm Number and Entity Name,
            ' because the returned values are read by position at the end of this method.
            lcselectquery += "select  CDEBARREDCODE as ""Debarred Code"" ,tbldebarredentity.cfirmnumber as ""Firm Number"",tbldebarredentity.caccountname as ""Entity Name"",  trim(tbldebarredentity.caddress1) as ""Address1"",trim(tbldebarredentity.caddress2) as ""Address2"",trim(tbldebarredentity.caddress3) as ""Address3"""
            lcselectquery += ",tbldebarredentity.ccity as ""City"",tbldebarredentity.cdebarredcode as ""Debarred Code"",tbldebarredentity.cfirstname as ""First Name"",clastname as ""Last Name"""
            lcselectquery += ",cpannumber as ""Pan Number"",creasonfordebarred as ""Reason"",csecondname as ""Second Name"", ctelephone1 as ""Telephone No1"" ,ctelephone2 as ""Telephone No 2"",npincode as ""Pin Code"""
            ' Dates arrive as dd/MM/yyyy text, and the table is read through the cmldlink database
            ' link.
            lcselectquery += ",TO_CHAR(DSTARTDATE,'dd/MM/yyyy') as ""Start Date"" ,TO_CHAR(DENDDATE,'dd/MM/yyyy') as ""End Date"",ddateofbirth as ""DOB"""
            lcselectquery += " from tbldebarredentity@cmldlink tbldebarredentity "

            mofrmBrowse.pcBrowFormCap = "Browse :Debbared Entity Master"
            mofrmBrowse.Width = 600
            mofrmBrowse.pcBrowQuery = lcselectquery
            mofrmBrowse.mbmultivalue = True
            mofrmBrowse.ShowDialog(Me)
            mofrmBrowse.Location = New System.Drawing.Point(100, 200)
            ' The return string is split on commas, so "D01,F12,ACME" gives code D01, firm F12 and
            ' name ACME.
            lcarrText = Split(mofrmBrowse.pcBrowRetString, ",")
            ' Both positions are set before the empty check, so they follow pnNetPosition even
            ' when nothing was chosen.
            dnFillDisplay.Position = mofrmBrowse.pnNetPosition
            grVwDebarredEntity.FocusedRowHandle = mofrmBrowse.pnNetPosition
            ' An empty return splits into a single element, so this check prevents reading indexes
            ' 1 and 2.
            If mofrmBrowse.pcBrowRetString <> "" Then
                DisplayRecords(lcarrText(0), lcarrText(1), lcarrText(2))
                GetFirmNumberGrid(lcarrText(0), Nothing, lcarrText(1))
            End If
            ' A form shown with ShowDialog is not disposed on close, so it is released here.
            mofrmBrowse.Dispose()
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub
End Class
