' The constructor creates the designer controls, then sets up the LESendOutput lookup editor using
' strings fetched through LookUpValueGet: the string passed to LookUpGenByName, the column field
' names and captions, and the starting text. Any exception during setup goes to ShowError, so the
' form is still constructed.
Imports TORVEDOR.clsBusinessBase
Imports TORVEDOR.clsBusinessobj
Imports System.IO
Imports CCMService.Entity
Imports DevExpress.Spreadsheet
Imports DevExpress.XtraSpreadsheet
Imports DevExpress.XtraSpreadsheet.Commands
Imports DevExpress.XtraSpreadsheet.Export
Partial Public Class frmcomrpt


#Region "VARIABLE DEFINED OUTSIDE THE CLASS"
    Dim _objReport As clsReport
    Dim _objletter As clsletter
    Dim _vType As Integer
    Dim _RptPath As String = String.Empty 'For Report Kind Issue and Generally Fill For Other Report
    Dim _MyClientPath As String = String.Empty 'For Client Report Default Path Issue
    Dim _report As New DataTable
    Dim _blnDefaultInward As Boolean
#End Region

    Public Sub New()
        MyBase.New()

        Try
            'This call is required by the Windows Form Designer.
            InitializeComponent()

            'Add any initialization after the InitializeComponent() call.
            Dim strTK As String = LookUpValueGet(5403)
            strTK = LookUpValueGet(1892723)
            '--24.09.14'
            LESendOutput.Properties.ShowDropDown = DevExpress.XtraEditors.Controls.ShowDropDown.Never
            LESendOutput.Properties.SearchMode = DevExpress.XtraEditors.Controls.SearchMode.OnlyInPopup
            ' Loads the list with the string fetched just above; the two columns are added only
            ' after this call.
            LookUpGenByName(Me.LESendOutput, strTK, TORVEDOR.clsBusinessBase.eLookUpType.eDatabase, TORVEDOR.clsBusinessBase.eRefersTo.eGENERAL, _
                        TORVEDOR.clsBusinessBase.eControl.eEDIT, Nothing, Nothing)
            With LESendOutput.Properties
                .Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo(LookUpValueGet(1892973), 100, LookUpValueGet(1812666)))
                .Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo(LookUpValueGet(1892988), 100, LookUpValueGet(1892988)))
                ' Index 1 is the second column added, so only the first column shows in the popup.
                .Columns.Item(1).Visible = False
                .DisplayMember = LookUpValueGet(1892973)
                ' Display and value members use the same field, so the selected value equals the
                ' shown text.
                .ValueMember = LookUpValueGet(1892973)
                .DropDownRows = 3
            End With
            ' Sets the starting text after the list is loaded.
            LESendOutput.Text = LookUpValueGet(976479)
            '----22.09.14------'
        Catch ex As Exception
            ShowError(ex, Me)
        End Try

    End Sub
End Class
