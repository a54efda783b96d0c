' Fills two lookup editors with country and state lists the first time each control's window
' handle is created, and blocks leaving the PAN field until its text passes PanNoCheck. Each list
' comes from a query run through ModDataCall.LD_DataTable with the global user and connection
' settings. Errors from loading are handed to CatchOperations. Option Compare Text makes string
' comparisons in this file case-insensitive.
Option Compare Text

Imports DevExpress
Imports DevExpress.XtraNavBar
Imports DevExpress.XtraBars
Imports System.Data.OracleClient
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls

Partial Public Class frmLDBranchmaster
    Inherits DevExpress.XtraEditors.XtraForm

    Private Delegate Sub frmAddEventHandler()
    Private Delegate Sub frmBrowseEventHandler()
    Private Delegate Sub frmDeleteEventHandler()
    Private Delegate Sub frmEditEventHandler()
    Private Delegate Sub frmExcelEventHandler()
    Private Delegate Sub frmExitEventHandler()
    Private Delegate Sub frmFindEventHandler()
    Private Delegate Sub frmRefreshEventHandler()
    Private Delegate Sub frmSaveEventHandler()

    ''' <summary>
    ''' A handle can be recreated, so the DataSource check stops the query from running again and
    ''' the column from being added twice.
    ''' </summary>
    Private Sub leCountry_HandleCreated(ByVal sender As Object, ByVal e As System.EventArgs) Handles leCountry.HandleCreated
        Dim strsql As String = "" : Dim strSQLErr As String = ""
        Try
            If sender.Properties.DataSource Is Nothing Then
                ' Uppercasing and trimming in SQL makes the alias COUNTRYDESC both display and
                ' value, so the stored value is the normalized description text.
                strsql = "SELECT upper(trim(CCOUNTRYDESC))  as ""COUNTRYDESC"" from tblccmkracountry "
                With sender
                    .Properties.DataSource = ModDataCall.LD_DataTable(strsql, gcUserId, gcUserPass, gcDataString(0), strSQLErr).DefaultView
                    .Properties.ShowPopupShadow = False
                    .Properties.SearchMode = SearchMode.AutoComplete
                    ' The popup never opens while typing; AutoComplete fills the text from
                    ' matching rows instead.
                    .Properties.ShowDropDown = ShowDropDown.Never
                    .Properties.CloseUpKey = New KeyShortcut(Keys.Space)
                    .Properties.Columns.Add(New LookUpColumnInfo("COUNTRYDESC", 20, "Country"))
                    .Properties.DisplayMember = "COUNTRYDESC"
                    .Properties.ValueMember = "COUNTRYDESC"
                    .Properties.TextEditStyle = TextEditStyles.DisableTextEditor
                End With
            End If
        Catch ex As Exception
            ' Any failure, including a failed query, is reported through CatchOperations rather
            ' than escaping the handle-creation event.
            CatchOperations(ex, Me)
        End Try
    End Sub


    Private Sub leState_HandleCreated(ByVal sender As Object, ByVal e As System.EventArgs) Handles leState.HandleCreated
        Dim strsql As String = "" : Dim strSQLErr As String = ""
        Try
            If sender.Properties.DataSource Is Nothing Then
                ' The quoted alias "State" must match the column name and the display and value
                ' members set below, or the editor shows nothing.
                strsql = " select tblstatelookup.cstate as ""State"" from tblstatelookup@cmldlink"
                With sender
                    .Properties.DataSource = ModDataCall.LD_DataTable(strsql, gcUserId, gcUserPass, gcDataString(0), strSQLErr).DefaultView
                    .Properties.ShowPopupShadow = False
                    .Properties.SearchMode = SearchMode.AutoComplete
                    .Properties.ShowDropDown = ShowDropDown.Never
                    .Properties.CloseUpKey = New KeyShortcut(Keys.Space)
                    .Properties.Columns.Add(New LookUpColumnInfo("State", 20, "State"))
                    .Properties.DisplayMember = "State"
                    .Properties.ValueMember = "State"
                    .Properties.TextEditStyle = TextEditStyles.DisableTextEditor
                End With
            End If
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' Setting Cancel keeps focus in the field, so the user cannot move on until PanNoCheck accepts
    ''' the trimmed text.
    ''' </summary>
    Private Sub ctxtPanNo_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles ctxtPanNo.Validating
        If PanNoCheck(ctxtPanNo.Text.Trim) = False Then
            XtraMessageBox.Show("Enter Proper Pan No.", "ZENSATRO - " & Me.Text, MessageBoxButtons.OK)
            e.Cancel = True
            ctxtPanNo.Focus()
        End If
    End Sub

End Class
