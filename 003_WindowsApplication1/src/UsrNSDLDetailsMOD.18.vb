' Fills the NSDL lookup with IDs and descriptions from the smartsolutions table the first time its
' handle is created, and ties the BO ID text box to a checkbox. Ticking the checkbox makes the box
' editable, and leaving it empty while ticked prompts the user and moves focus back to it. Option
' Compare Text makes string comparisons here ignore case, so a Logsql of "y" also turns on SQL
' logging.
Option Compare Text

Imports CCMService.Common
Imports CCMService.Entity
Imports CCMService.Search.Criteria
Imports CCMService.Service
Imports DevExpress.XtraEditors
Imports CCMService.Entity.BMT
Imports CCMService.Search.Criteria.BMT
Imports DevExpress.XtraSpellChecker.Parser
Imports DevExpress.CodeParser
Imports CCMService
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraRichEdit.Commands

Partial Public Class UsrNSDLDetailsMOD
    Inherits DevExpress.XtraEditors.XtraUserControl

    Private Sub lensdlcommunication_HandleCreated(sender As Object, e As EventArgs) Handles lensdlcommunication.HandleCreated
        Dim SQL As String = ""
        Dim sNSDLTP As String = ""
        Try

            With sender
                ' Loading only while DataSource is Nothing keeps a recreated handle from querying
                ' again and adding the two columns a second time.
                If .Properties.DataSource Is Nothing Then
                    SQL = SQL + " SELECT  A.ssl_dlid ,A.ssl_dldesc  FROM  smartsolutions A  "
                    SQL = SQL + " ORDER BY A.ssl_dlShortDesc  "
                    ' When logging is on, the query is tagged, logged, encrypted and logged again,
                    ' and that encrypted text is what GetDataTable receives.
                    If Logsql = "Y" Then
                        SqlRandomTag = CStr(Rnd())
                        SQL = SQL + "" + SqlRandomTag
                        Logger.WriteLog(LogCategory.Info, "" + SQL)
                        SQL = CommonCryptoEngine.EncryptSql(SQL, "<SQL_ENCRYPTION_SALT>")
                        Logger.WriteLog(LogCategory.Info, "" + SQL)
                    End If

                    ' The view's ssl_dlid becomes the editor value and ssl_dldesc the shown text;
                    ' BestFit then resizes the columns declared with widths 40 and 3.
                    .Properties.DataSource = GetDataTable(SQL, DbConnectionString, DbUserName, DbServers(0), sNSDLTP, Logsql).DefaultView
                    .Properties.Columns.Add(New LookUpColumnInfo("ssl_dlid", 40, "NSDL ID"))
                    .Properties.Columns.Add(New LookUpColumnInfo("ssl_dldesc", 3, "NSDL Description"))
                    .Properties.ValueMember = "ssl_dlid"
                    .Properties.DisplayMember = "ssl_dldesc"
                    .Properties.ShowHeader = False
                    .Properties.BestFit()
                    .Properties.SearchMode = DevExpress.XtraEditors.Controls.SearchMode.AutoComplete
                End If
            End With
        Catch ex As Exception
            ' If the query itself fails, DataSource stays Nothing, so a later handle creation
            ' tries the load again.
            HandleError(ex, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' The ID is cleared in both states. Unticked leaves it read-only; ticked makes it enabled and
    ''' editable so the required ID can be entered.
    ''' </summary>
    Private Sub chkNSDlInsta_Click(sender As Object, e As EventArgs) Handles chkNSDlInsta.Click
        If chkNSDlInsta.CheckState = CheckState.Unchecked Then
            ctxtnsdlboid.Enabled = True
            ctxtnsdlboid.ReadOnly = True
            ctxtnsdlboid.Text = ""

        Else
            ctxtnsdlboid.Enabled = True
            ctxtnsdlboid.ReadOnly = False
            ctxtnsdlboid.Text = ""
        End If
    End Sub
    Private Sub ctxtnsdlboid_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles ctxtnsdlboid.Validating
        ' Checks only while the checkbox is ticked; an empty box then shows a prompt and focus is
        ' put back on it.
        If (chkNSDlInsta.CheckState = CheckState.Checked And ctxtnsdlboid.Text = "") Then
            Dim result As DialogResult = DevExpress.XtraEditors.XtraMessageBox.Show("Please enter the BO Id")

            Dim FC As Boolean = ctxtnsdlboid.Focus
            Exit Sub
        End If

    End Sub

    Private Sub UsrNSDLDetailsMOD_Load(sender As Object, e As EventArgs) Handles MyBase.Load

    End Sub
End Class
