' Fills three sets of lookup editors with their choices the first time each editor's window handle
' is created. Each handler is shared by three editors and reads the sender late-bound. It asks
' MasterLookup for a query string and runs it through CreatePagedDataTable with the form's
' KeyScanID, MainTableID, objparamlist(0) and KRATYPE, so those must be set before the editors are
' shown. Every editor is then set up for keyboard use: the dropdown never opens, typing
' autocompletes and Space closes it.
#Region "Imports"

Imports System.Data.OleDb
Imports System.Math
Imports System.Drawing.Imaging
Imports System.Drawing.Printing
Imports DevExpress.XtraEditors.Filtering
Imports DevExpress.XtraBars
Imports Microsoft.Office.Interop
Imports System.Xml.Serialization
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraPdfViewer
Imports Microsoft.Office.Interop.Excel
Imports System.Web.UI.WebControls
Imports DevExpress.XtraReports.UI
Imports DevExpress.Utils
#End Region

Partial Public Class FrmKRADetails
    Inherits DevExpress.XtraEditors.XtraForm


    Private Sub lefhkraresstatus_HandleCreated(sender As Object, e As EventArgs) Handles lefhkraresstatus.HandleCreated, leshkraresstatus.HandleCreated, lethkraresstatus.HandleCreated
        Dim dsult As String = ""
        Dim rstr As String = ""
        Try
            ' The DataSource check makes a recreated handle skip the reload, so columns are not
            ' added twice; if loading throws, DataSource stays Nothing and the next handle
            ' creation tries again.
            If sender.Properties.DataSource Is Nothing Then
                dsult = MasterLookup.getResidentialstatus(ReturnLookupid, 2, KRATYPE)
                With sender
                    ' The empty rstr is passed in, and the table's DefaultView is what gets bound,
                    ' not the table itself.
                    .Properties.DataSource = CreatePagedDataTable(dsult, KeyScanID, MainTableID, objparamlist(0), rstr, KRATYPE).DefaultView
                    .Properties.ShowPopupShadow = False
                    .Properties.SearchMode = SearchMode.AutoComplete
                    .Properties.ShowDropDown = ShowDropDown.Never
                    .Properties.CloseUpKey = New KeyShortcut(Keys.Space)
                    ' The residential status table binds the hidden RESSTATUS_ID as the stored
                    ' value and shows only the RESSTATUS text.
                    .Properties.Columns.Add(New LookUpColumnInfo("RESSTATUS_ID", 20, "Value"))
                    .Properties.Columns.Add(New LookUpColumnInfo("RESSTATUS", 20, "Residential Status"))
                    .Properties.DisplayMember = "RESSTATUS"
                    .Properties.ValueMember = "RESSTATUS_ID"
                    .Properties.Columns("RESSTATUS_ID").Visible = False
                    ' With the text box hidden, the user picks a value only through the lookup's
                    ' keyboard search.
                    .Properties.TextEditStyle = TextEditStyles.HideTextEditor
                End With
            End If

        Catch ex As Exception
            ' Errors go to showmessage with this form instead of being thrown, so a failed load
            ' does not stop the form from opening.
            Call showmessage(ex, Me)
        End Try
    End Sub
    Private Sub lefhkrapanexempted_HandleCreated(sender As Object, e As EventArgs) Handles lefhkrapanexempted.HandleCreated, leshkrapanexemp.HandleCreated, lethkrapanexempted.HandleCreated
        Dim dsult As String = ""
        Dim rstr As String = ""
        Try
            If sender.Properties.DataSource Is Nothing Then
                ' Uses getPanexempted with 1, while the PAN copy handler below calls it with 2.
                dsult = MasterLookup.getPanexempted(ReturnLookupid, 1, KRATYPE)
                With sender
                    .Properties.DataSource = CreatePagedDataTable(dsult, KeyScanID, MainTableID, objparamlist(0), rstr, KRATYPE).DefaultView
                    .Properties.ShowPopupShadow = False
                    .Properties.SearchMode = SearchMode.AutoComplete
                    .Properties.ShowDropDown = ShowDropDown.Never
                    .Properties.CloseUpKey = New KeyShortcut(Keys.Space)
                    .Properties.Columns.Add(New LookUpColumnInfo("PANEXEMPTED", 20, "Value"))
                    .Properties.DisplayMember = "PANEXEMPTED"
                    ' The single PANEXEMPTED column is both what is shown and what is stored, so
                    ' the editor's value is the displayed text.
                    .Properties.ValueMember = "PANEXEMPTED"
                    .Properties.TextEditStyle = TextEditStyles.HideTextEditor
                End With
            End If

        Catch ex As Exception
            Call showmessage(ex, Me)
        End Try
    End Sub
    Private Sub lefhkrapancopyattached_HandleCreated(sender As Object, e As EventArgs) Handles lefhkrapancopyattached.HandleCreated, leshkrapanattached.HandleCreated, lethkrapancopyattached.HandleCreated
        Dim dsult As String = ""
        Dim rstr As String = ""
        Try
            If sender.Properties.DataSource Is Nothing Then
                ' Same lookup source as the exempted handler but with 2, and the result is read
                ' through a PANATTACHED column.
                dsult = MasterLookup.getPanexempted(ReturnLookupid, 2, KRATYPE)
                With sender
                    .Properties.DataSource = CreatePagedDataTable(dsult, KeyScanID, MainTableID, objparamlist(0), rstr, KRATYPE).DefaultView
                    .Properties.ShowPopupShadow = False
                    .Properties.SearchMode = SearchMode.AutoComplete
                    .Properties.ShowDropDown = ShowDropDown.Never
                    .Properties.CloseUpKey = New KeyShortcut(Keys.Space)
                    .Properties.Columns.Add(New LookUpColumnInfo("PANATTACHED", 20, "Value"))
                    .Properties.DisplayMember = "PANATTACHED"
                    ' PANATTACHED is both display and value, so the editor stores exactly what it
                    ' shows.
                    .Properties.ValueMember = "PANATTACHED"
                    .Properties.TextEditStyle = TextEditStyles.HideTextEditor
                End With
            End If

        Catch ex As Exception
            Call showmessage(ex, Me)
        End Try
    End Sub

End Class
