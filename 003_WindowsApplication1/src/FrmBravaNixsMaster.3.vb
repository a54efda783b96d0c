' Handles closing, initialization and browsing for this master form, with each step wrapped so
' errors go to LD_ErrSummary. InitializeForm runs on InitializeRequested and BrowseDerivatives
' runs on BrowseRequested. Initialization resets the controls to new-record defaults and reloads
' firm names. Browsing shows a browse dialog, splits the returned string and loads the chosen
' record.
Option Compare Text

Imports VB = Microsoft.VisualBasic
Imports BLL = TORVEDOR.LDClientLevel

Partial Public Class FrmBravaNixsMaster
    Inherits DevExpress.XtraEditors.XtraForm

    Private Event InitializeRequested As InitializeRequestedEventHandler
    Private Event RecordChanged As RecordChangedEventHandler
    Private Event ClosingRequested As ClosingRequestedEventHandler
    Private Event GridCellMouseClicked As GridCellMouseClickedEventHandler
    Private Event SelectionRequested As SelectionRequestedEventHandler
    Private Event BrowseRequested As BrowseRequestedEventHandler
    Private Event CloseRequested As CloseRequestedEventHandler
    Private Event RefreshRequested As RefreshRequestedEventHandler

    ''' <summary>
    ''' Closing is cancelled while frmvalid is False; otherwise the form disposes itself and the
    ''' gcConn connection before closing.
    ''' </summary>
    Private Sub FrmBravaNixsMaster_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Try
            If (frmvalid = False) Then
                e.Cancel = True
                Exit Sub
            End If

            System.GC.Collect()
            System.GC.SuppressFinalize(Me)
            Dispose(True)
            gcConn.Dispose()
            Me.Close()
        Catch ex As Exception
            Call LD_ErrSummary(ex, Me)
        End Try
    End Sub

    Private Sub InitializeForm() Handles Me.InitializeRequested
        Try
            ' Everything below runs only when LD_ReadRegistry returns True for SetSubKey and
            ' pcPermission; otherwise the form is left as it was.
            If LD_ReadRegistry(SetSubKey, pcPermission) = True Then
                Call LD_EnableDisableToolBar(LDBarManager, "AEFSR")
                Call LD_EnableChange(Me, True)
                Call LD_ClearControls(Me)
                gbFetchRecord = ""
                dnFillDisplay.Enabled = False
                For Each CbstmItem As Object In LDBarManager.Items
                    ' Under Option Compare Text this test ignores case, so an item tagged "void"
                    ' or "VOID" is disabled too.
                    If CbstmItem.tag = "Void" Then
                        CbstmItem.Enabled = False
                    End If
                Next
                enablectrlcombo()
                Dim radmin As String = ""
                DtContractExpiry.Text = ""
                GrVwFirmNumber.OptionsBehavior.Editable = True
                ' New-record defaults are instrument type "EQ - CASH", base unit 1 and the first
                ' entry of each unit combo.
                LeInstrumentType.Text = "EQ - CASH"
                cTxtBaseUnit.Text = 1
                CcboUnitOfMeasurement.SelectedIndex = 0
                CcboUnitofTrading.SelectedIndex = 0
                grConFirmNumber.DataSource = Nothing
                Call Get_Firm_Names()
                Dim bCh As Boolean = ChkCmbFirmName.Focus
                ' The firm_nos_extd column stays read-only even though the grid was made editable
                ' above.
                GrVwFirmNumber.Columns("firm_nos_extd").OptionsColumn.AllowEdit = False
                grConDerivativesMaster.DataSource = Nothing
                cTxtNumerator.Text = ""
                cTxtNumPrice.Text = ""
                cTxtDenom.Text = ""
                cTxtDPrice.Text = ""
                ChkCmbFirmName.Text = ""
                grVwDerivativesMast.OptionsBehavior.Editable = True
                DtContractExpiry.Text = ""

                Call ControlsLocked()
            End If
        Catch ex As Exception
            Call LD_ErrSummary(ex, Me)
        End Try
    End Sub

    Private Sub BrowseDerivatives() Handles Me.BrowseRequested

        Try

            Dim pcBrowQuery As String = ""

            Dim deptbrwfrm As New FrmCommonBrowse
            ' The query is built with the shared connection and connection type, mode 1 and empty
            ' filter arguments.
            pcBrowQuery = LDclientlevelBL.getBravaNixsMast(gcConn, 1, "", "", "", ceConnType)
            With deptbrwfrm

                .pcBrowFormCap = "LDDerivasBrowse"
                .mbmultivalue = True
                .pcBrowQuery = pcBrowQuery
                Dim tmpResult As System.Windows.Forms.DialogResult = .ShowDialog()

            End With
            Dim retarray() As String
            ' A limit of -1 keeps every delimited piece; element 1 and then element 0 are passed
            ' to fillMess and FetchDerivMaster.
            retarray = Split(deptbrwfrm.pcBrowRetString, gcVbDelimiter, -1, CompareMethod.Text)
            ' When the return string is empty, nothing is indexed or fetched.
            If deptbrwfrm.pcBrowRetString <> "" Then

                Call fillMess(retarray(1), retarray(0))
                ' The navigator position is taken from the dialog's pnNetPosition.
                dnFillDisplay.Position = deptbrwfrm.pnNetPosition

                FetchDerivMaster(retarray(1), retarray(0))

            End If
            ' The dialog is disposed whether or not a value was returned.
            deptbrwfrm.Dispose()
        Catch ex As Exception
            Call LD_ErrSummary(ex, Me)
        End Try


    End Sub

End Class
