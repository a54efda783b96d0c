' Manages NSDL multi DP records for a client through toolbar events: Add puts the form into edit
' mode, Exit closes it after confirmation, and Delete removes the focused record and its server
' file. The form-level fields are shared across these handlers. strButton records the current
' mode. strNsdlCode and strFilename supply the delete parameters. strNsdlId holds the BO id when
' the grid is refreshed after a delete. Option Compare Text makes the string comparisons below
' case-insensitive.
Option Compare Text

Imports System.Data.SqlClient
Imports DevExpress.Data
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.Utils.Menu
Imports DevExpress.XtraBars
Imports DevExpress.XtraEditors

Partial Public Class frmShowMultiDPNSDL
    Inherits DevExpress.XtraEditors.XtraForm

        Dim objToolBar As LDToolBar
        Dim objCommon As LDcommonFunctions
        Dim dt_ImportFrom As DataTable
        Dim blnFormClosed As Boolean
        Dim strButton As String
        Dim strFilename As String
        Dim strNsdlCode As String
        Dim strNsdlId As String


        Private Sub cmdAdd_Click() Handles Me.AddClicked
            Dim msgValue As String = ""
            Dim strQuery As String = ""
            Try
                ' Adding requires a client, because the new record belongs to the selected client
                ' code.
                If ctxtclientcode.Text = "" Then
                    XtraMessageBox.Show("Plz select client code for new nsdl multi dp detail ", "Info -" & Text, MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Exit Sub
                End If
                strButton = "ADD"
                objCommon.LD_EnableChange(Me, True)
                objToolBar.LD_EnableDisableToolBar(brMainMenu, "ADD")
                ' The caption match is case-insensitive under Option Compare Text, so "&view"
                ' would also match. View and the location item stay off until the add finishes.
                For Each itm As Object In brMainMenu.Items
                    If itm.Caption = "&View" Or itm.Caption = "&You are in..." Then
                        itm.Enabled = False
                    End If
                Next
                ' These run after LD_EnableChange has enabled editing, so the client and BO id
                ' identity fields stay fixed while the other fields are edited.
                ctxtclientcode.Enabled = False
                ctxtClientName.Enabled = False
                ctxtNsdlBoId.Enabled = False
                ctxtPAN.Enabled = False
            Catch ex As Exception
                CCMMain.ShowErrorMessage(ex, Me)
            End Try
        End Sub

        Private Sub cmdExit_Click() Handles Me.ExitClicked

            Try

                If XtraMessageBox.Show("Close the form ?", "Info-" & Me.Text, MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes Then
                    ' The flag is set before the helpers are released and Close runs, so code
                    ' running during closing can tell the close was confirmed.
                    blnFormClosed = True
                    objCommon = Nothing
                    objToolBar = Nothing
                    dt_ImportFrom = Nothing
                    ' The parent menu entries are re-enabled here, since they are turned back on
                    ' when this form closes.
                    With frmMenu
                        .mnucompparameter.Enabled = True
                        .mnCompany.Enabled = True
                        .mnumandatory.Enabled = True
                        .mnuResetDisplay.Enabled = True
                        .mnuViewNSDLMultiDPRec.Enabled = True
                    End With
                    Me.Close()
                End If
            Catch ex As Exception
                CCMMain.ShowErrorMessage(ex, Me)
            End Try
        End Sub

        ''' <summary>
        ''' The user is asked first; the server file, when present, is removed only after the
        ''' record is deleted.
        ''' </summary>
        Private Sub cmdDeletePrmisson_Click() Handles Me.DeleteClicked
            Dim msgValue As String
            ' This runs before the parameters are built from strNsdlCode and strFilename.
            GetFocusedRowDetails()
            msgValue = XtraMessageBox.Show("Are you sure to delete NSDL MULTI DP ?", "Info -" & Text, MessageBoxButtons.YesNoCancel)
                If msgValue = vbYes Then
                    ' The procedure gets the file name, and the file is removed after it succeeds.
                    Dim arrParams As New ArrayList
                    Dim strMessage As String
                    With arrParams
                        .Add("P_OUTPUT")
                        .Add("P_NSDL_CODE=" & strNsdlCode)
                        .Add("P_NSDL_MULTI_DP_BOID=" & Me.ctxtNsdlBoId.Text.Trim)
                        .Add("P_FILENAME=" & strFilename)
                        .Add("P_USER_ID=" & CCMMain.UserId)
                    End With
                    strMessage = CStr(DBOperations.ExecuteProcedure("PROC_DELETE_NSDL_MULTI_DP", arrParams, CCMMain.ConnectionString, CCMMain.DatabaseType, CCMMain.SchemaNames(0), 1L))
                    ' The first two characters are a status code, where "00" means success. The
                    ' rest of the text is the message shown to the user.
                    If strMessage.Substring(0, 2) <> "00" Then
                        XtraMessageBox.Show(strMessage.Substring(2), "Info -" & Text, MessageBoxButtons.OK)
                    Else
                        Dim result As DialogResult = XtraMessageBox.Show(strMessage.Substring(2), "Info -" & Text, MessageBoxButtons.OK)
                        ' The path is the server folder, a backslash, and the stored file name. A
                        ' failed delete leaves the file in place.
                        If CCMMain.CheckFileExists(CCMMain.ServerPath, strFilename) Then Kill(CCMMain.ServerPath & "\" & strFilename)
                        strNsdlId = ctxtNsdlBoId.Text.Trim
                        RefreshGrid()
                    End If
                ElseIf msgValue = vbNo Then
                    Exit Sub
                ElseIf msgValue = vbCancel Then
                    ' Cancel deletes nothing but still reloads the grid. No just returns.
                    RefreshGrid()
                End If

        End Sub


    End Class
