' Option Compare Text makes the string comparisons below case-insensitive, including the month
' names read from leAMC and the navigator button names. The form's data comes from query strings
' built by cdsl.getCDSLCharges, whose numeric mode picks the query: 2 and 4 fill the DP and AMC
' lookups, 3 counts defaults, 5 fills the navigator list in tbldata, and 6 fills the charge grid
' in tBLREC. The month code set when leAMC is validated feeds the mode 6 query. When a grid row
' gets a ToDate, a follow-on row is inserted beneath it, starting the next day.
Option Compare Text

Imports TORVEDOR
Imports CCMService.Entity
Imports CCMService.Common
Imports CCMService.Authentication
Imports ClientLevel

Partial Public Class frmCDSLCharges
    Inherits DevExpress.XtraEditors.XtraForm

#Region "Variable declaration"
    ''' <summary>
    ''' Builds the query strings; the second argument of getCDSLCharges selects which query is
    ''' returned.
    ''' </summary>
    Dim cdsl As clsCDSLMasterdetails
    ''' <summary>
    ''' Rows bound to the charge grid; grvwCharges_ValidateRow inserts rows into it directly.
    ''' </summary>
    Dim tBLREC As DataTable
    ''' <summary>
    ''' Navigator rows, indexed by the navigator position in dnFillDisplay_ButtonClick.
    ''' </summary>
    Dim tbldata As DataTable

    ''' <summary>
    ''' While blank, chkDefault_Click and grvwCharges_ValidateRow do nothing.
    ''' </summary>
    Dim stMainCode As String
    ''' <summary>
    ''' FormClosing cancels the close unless this is True.
    ''' </summary>
    Dim flgclose As Boolean
    ''' <summary>
    ''' Month code from 0 to 14 chosen in leAMC, passed to the mode 6 query.
    ''' </summary>
    Dim amcvalue As Integer
    Dim dpvalue As Integer
    ''' <summary>
    ''' Date editor for the ToDate column; it must exist before loadRecordDetails sets its mask.
    ''' </summary>
    Dim riBOE1 As DevExpress.XtraEditors.Repository.RepositoryItemDateEdit

#End Region

#Region "AMC Validating"
    Private Sub leAMC_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles leAMC.Validating
        Try
            ' Text matching no case leaves amcvalue at its previous value; for example "apr/oct"
            ' matches "Apr/Oct" and gives 13.
            Select Case leAMC.Text
                Case "Select"
                    amcvalue = 0
                Case "Jan"
                    amcvalue = 1
                Case "Feb"
                    amcvalue = 2
                Case "Mar"
                    amcvalue = 3
                Case "Apr"
                    amcvalue = 4
                Case "May"
                    amcvalue = 5
                Case "Jun"
                    amcvalue = 6
                Case "Jul"
                    amcvalue = 7
                Case "Aug"
                    amcvalue = 8
                Case "Sep"
                    amcvalue = 9
                Case "Oct"
                    amcvalue = 10
                Case "Nov"
                    amcvalue = 11
                Case "Dec"
                    amcvalue = 12
                ' The two combined half-yearly choices take codes 13 and 14, after the twelve
                ' single months.
                Case "Apr/Oct"
                    amcvalue = 13
                Case "Jan/Jul"
                    amcvalue = 14
            End Select
        Catch ce1 As Exception
            callErrorHandlerLog(ce1, Me)
        End Try
    End Sub
#End Region

#Region "Default Payment Apply check event"
    Private Sub chkDefault_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkDefault.Click
        Try
            If RTrim(stMainCode) = "" Then
                Exit Sub
            ElseIf chkDefault.Checked Then
                Dim stQuery As String = ""
                Dim stselect As String = "CheckDefault"
                Dim tbldefault As New DataTable
                ' The mode 3 query's first cell is read as a count of existing defaults. An empty
                ' result throws on Rows(0), which is caught and logged.
                stQuery = cdsl.getCDSLCharges(gstrDBName, 3, "", "", "", gstrConnection)
                tbldefault = callData(stQuery, Nothing)

                ' A count above zero means a default already exists, so the check is undone after
                ' the message.
                If tbldefault.Rows(0).Item(0) > 0 Then
                    DevExpress.XtraEditors.XtraMessageBox.Show("Only one default can be applied to a service.", "" & Text, MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
                    chkDefault.Checked = False
                    tbldefault = Nothing
                End If
                tbldefault = Nothing
            End If
        Catch ce1 As Exception
            callErrorHandlerLog(ce1, Me)
        End Try
    End Sub
#End Region

#Region "Data Navigator Fill Display event"
    Private Sub dnFillDisplay_ButtonClick(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.NavigatorButtonClickEventArgs) Handles dnFillDisplay.ButtonClick
        Try
            ' Starts from the current position; First and Last jump, while PrevItem and NextItem
            ' step by one.
            Dim ipos As Integer = dnFillDisplay.Position
            Dim st As String = e.Button.ButtonType.ToString()
            Select Case st
                Case "First"
                    ipos = 0
                Case "PrevItem"
                    ipos = ipos - 1
                Case "NextItem"
                    ipos = ipos + 1
                Case "Last"
                    ipos = tbldata.Rows.Count() - 1
            End Select
            ' An out-of-range index skips fillRecord; for example, PrevItem at position 0 gives
            ' -1. GetDisplayText still runs.
            If ipos >= 0 And ipos <= tbldata.Rows.Count() - 1 Then
                ' Passes the Runs column and the row's second column to fillRecord.
                fillRecord(tbldata.Rows(ipos)("Runs").ToString(), tbldata.Rows(ipos)(1).ToString())
            End If


            GetDisplayText()
        Catch ce1 As Exception
            callErrorHandlerLog(ce1, Me)
        End Try
    End Sub
#End Region

#Region "Main Code GotFocus Even"
    Private Sub ctxtMainCode_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles ctxtMainCode.GotFocus
        Try
            ' Shows the field's tooltip in the status bar as guidance.
            stBarMessage.Caption = ctxtMainCode.ToolTip
        Catch ce1 As Exception
            callErrorHandlerLog(ce1, Me)
        End Try
    End Sub
#End Region

#Region "Description GotFocus Event"
    Private Sub ctxtDesc_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles ctxtDesc.GotFocus
        Try
            stBarMessage.Caption = ctxtDesc.ToolTip
        Catch ce1 As Exception
            callErrorHandlerLog(ce1, Me)
        End Try
    End Sub
#End Region

#Region "Form Size Change Event"
    Private Sub frmCDSLCharges_SizeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.SizeChanged
        Try
            ' When maximized, the menu form's logo and motto controls are sent behind other
            ' controls.
            If Me.WindowState = FormWindowState.Maximized Then

                With frmMenu
                    .PicApexLogo.SendToBack()
                    .PnlCntrApexlogo.SendToBack()
                    .lblapexMoto.SendToBack()
                    .PnlApexMoto.SendToBack()

                End With
            ElseIf Me.WindowState = FormWindowState.Minimized Or Me.WindowState = FormWindowState.Normal Then

                With frmMenu
                End With
            End If
        Catch ce1 As Exception
            callErrorHandlerLog(ce1, Me)
        End Try
    End Sub
#End Region

#Region "Form Closing Event"

    Private Sub frmCDSLCharges_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

        ' disposeAllObjects runs even when the close is cancelled here.
        If Not flgclose Then
            e.Cancel = True
        End If
        disposeAllObjects()
    End Sub

#End Region

#Region "Grid Validate Row Event"

    Private Sub grvwCharges_ValidateRow(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Base.ValidateRowEventArgs) Handles grvwCharges.ValidateRow
        Try
            If stMainCode = "" Then
                Exit Sub
            End If
            Dim iRowHandle As Integer = e.RowHandle
            ' Negative handles, such as the new-item row, are skipped.
            If iRowHandle < 0 Then
                Exit Sub
            End If
            ' A blank ToDate only shows a message and refocuses the grid; e.Valid is left
            ' unchanged, so the row is still accepted.
            If Format(grvwCharges.GetRowCellValue(e.RowHandle, "ToDate"), "").ToString() = "" Then
                DevExpress.XtraEditors.XtraMessageBox.Show("Please enter from date", "" & Text)
                grvwCharges.Focus()
            ElseIf grvwCharges.GetRowCellValue(e.RowHandle, "ToDate") < "9999-01-01" Then
                Dim dtdateto As DateTime = grvwCharges.GetRowCellValue(e.RowHandle, "ToDate")
                dtdateto = dtdateto.AddDays(1)
                ' The new row copies Runs and Description, and is inserted at the next handle.
                Dim drIns As DataRow = tBLREC.NewRow()
                drIns(0) = grvwCharges.GetRowCellValue(e.RowHandle, "Runs")
                drIns(1) = grvwCharges.GetRowCellValue(e.RowHandle, "Description")
                tBLREC.Rows.InsertAt(drIns, e.RowHandle + 1)
                ' Rebinding lets the grid show the inserted row before its cells are set through
                ' handle + 1.
                grChargesmaster.DataSource = tBLREC.DefaultView
                grvwCharges.UpdateCurrentRow()

                With grvwCharges
                    ' Audit fields start at zero and Status at "1"; ToDate is left blank for the
                    ' user to enter.
                    .SetRowCellValue(e.RowHandle + 1, "CreatedBy", 0)
                    .SetRowCellValue(e.RowHandle + 1, "UpdatedBy", 0)
                    .SetRowCellValue(e.RowHandle + 1, "DeletedBy", 0)
                    .SetRowCellValue(e.RowHandle + 1, "CreatedName", 0)
                    .SetRowCellValue(e.RowHandle + 1, "UpdatedName", 0)
                    .SetRowCellValue(e.RowHandle + 1, "DeletedName", 0)
                    .SetRowCellValue(e.RowHandle + 1, "Status", "1")
                    .SetRowCellValue(e.RowHandle + 1, "FromDate", dtdateto)
                    .SetRowCellValue(e.RowHandle + 1, "ToDate", "")
                End With

            End If
        Catch ex1 As Exception
            callErrorHandlerLog(ex1, Me)
        End Try
    End Sub
#End Region

#Region "Load DP and AMC Master Details"

    ''' <summary>
    ''' Fill DP and AMC lookups
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub fillDPMaster()
        Try

            ' Mode 2 feeds the DP lookup and mode 4 feeds the AMC lookup.
            Dim stQuery As String = cdsl.getCDSLCharges(gstrDBName, 2, "", "", "", gstrConnection)
            leDP.Properties.DataSource = callData(stQuery, gstrConnection)
            stQuery = cdsl.getCDSLCharges(gstrDBName, 4, "", "", "", gstrConnection)
            leAMC.Properties.DataSource = callData(stQuery, gstrConnection)
        Catch ce1 As Exception
            callErrorHandlerLog(ce1, Me)
        End Try
    End Sub


#End Region

#Region "Load Fill Display"

    ''' <summary>
    ''' Fill Display
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub fillDisplay()
        Dim sql As String
        ' The query is built outside the Try, so an error here reaches the caller rather than the
        ' log.
        sql = cdsl.getCDSLCharges(gstrDBName, 5, "", "", "", gstrConnection)
        Try
            tbldata = callData(sql, gstrConnection)
            dnFillDisplay.DataSource = tbldata

        Catch ce1 As Exception
            callErrorHandlerLog(ce1, Me)
        End Try
    End Sub


#End Region

#Region "Load Requirement Details Records"


    Private Sub loadRecordDetails()
        Try
            Dim stQuery As String = ""
            Dim st As String = ""
            tBLREC = Nothing
            ' Uses the current amcvalue, so leAMC must be validated first for its month to affect
            ' the rows returned.
            stQuery = cdsl.getCDSLCharges(gstrDBName, 6, "1", amcvalue, "", gstrConnection)
            tBLREC = callData(stQuery, gstrConnection)
            riBOE1.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.DateTimeAdvancingCaret
            ' An empty result keeps the grid's previous DataSource and skips the column setup.
            If tBLREC.Rows.Count > 0 Then
                grChargesmaster.DataSource = tBLREC.DefaultView
                With grvwCharges
                    .Columns("Runs").Visible = False
                    .Columns("Description").Width = 280
                    .Columns("FromDate").Width = 100

                    .Columns("ToDate").Width = 100
                    .Columns("Status").Width = 100
                    .OptionsBehavior.Editable = True
                    ' Description and FromDate are read-only, because FromDate is set by
                    ' grvwCharges_ValidateRow from the previous row's ToDate.
                    .Columns("Description").OptionsColumn.AllowEdit = False
                    .Columns("FromDate").OptionsColumn.AllowEdit = False
                    .Columns("ToDate").ColumnEdit = riBOE1

                End With
            End If
        Catch ce1 As Exception
            callErrorHandlerLog(ce1, Me)
        End Try

    End Sub

#End Region

End Class
