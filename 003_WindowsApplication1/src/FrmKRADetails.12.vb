' Fills each of these lookup editors with reference data the first time its window handle is
' created. Each handler gets a source string from the shared oMasterLookupMgr field and passes it,
' with the form-level connection settings, to SharedFunctions.LoadLookUpData. It then binds the
' returned table's default view to whichever editor raised the event. If anything in that chain
' throws, the exception goes to MyExceptionHandler with this form. Because sender is typed Object,
' every Properties access is late-bound.
Imports DevExpress.DataProcessing.InMemoryDataProcessor.IndexGenerator
Imports DevExpress.Xpo.DB.Helpers
Imports DevExpress.XtraEditors.ButtonPanel
Imports DevExpress.XtraEditors.Filtering.Templates
Imports DevExpress.XtraEditors.Mask.Design
Imports DevExpress.Utils
Imports DevExpress.XtraEditors.Controls
Imports WindowsApplication1.clsCKYCR_1_4
Imports CCMService
Partial Public Class FrmKRADetails
    Inherits DevExpress.XtraEditors.XtraForm
    Implements IMenuDetails
    ''' <summary>
    ''' Both handlers use this field, so it must be assigned before any of the six listed editors
    ''' creates its handle.
    ''' </summary>
    Dim oMasterLookupMgr As TORVEDOR.clsMasterLookup


    Private Sub lefhkrapoliticalconn_HandleCreated(sender As Object, e As EventArgs) Handles lefhkrapoliticalconn.HandleCreated, lethkrapoliticalconn.HandleCreated, leshkrapoliticalconn.HandleCreated
        Dim strCode As String = ""
        Dim strCaption As String = ""
        Try


            ' A handle can be created again for the same control, and this check skips setup when
            ' a DataSource is already bound, which keeps Columns.Add from adding duplicate Code
            ' and Description columns.
            If Not sender.Properties.DataSource Is Nothing Then

            Else
                strCode = oMasterLookupMgr.getpoliticalconn(sCurrUserName, 1, psStrClientTrn)
                sender.Properties.DataSource = SharedFunctions.LoadLookUpData(strCode, psStrConnection, psStrProvider, psArrDBParams(0), strCaption, psStrClientTrn).DefaultView
                sender.Properties.AllowFocused = False
                sender.Properties.SearchMode = SearchMode.AutoComplete
                sender.Properties.ShowDropDown = ShowDropDown.Never
                sender.Properties.CloseUpKey = New KeyShortcut(Keys.Space)
                ' The code column is added and then hidden, so the editor shows only poli_desc
                ' while its value is poli_code.
                sender.Properties.Columns.Add(New LookUpColumnInfo("poli_code", 20, "Code"))
                sender.Properties.Columns.Add(New LookUpColumnInfo("poli_desc", 20, "Description"))
                sender.Properties.DisplayMember = "poli_desc"
                sender.Properties.ValueMember = "poli_code"
                sender.Properties.Columns("poli_code").Visible = False
                sender.Properties.TextEditStyle = TextEditStyles.HideTextEditor
            End If


        Catch ex As Exception
            MyExceptionHandler(ex, Me)
        End Try
    End Sub

    Private Sub lefhkrapanID_HandleCreated(sender As Object, e As EventArgs) Handles lefhkrapanID.HandleCreated, lethkrapanid.HandleCreated, leshkrapanid.HandleCreated
        Dim strCode As String = ""
        Dim strCaption As String = ""
        Try


            ' This is the same guard as the political-connection handler, so setup runs only while
            ' nothing is bound and repeated handle creation doesn't duplicate columns.
            If Not sender.Properties.DataSource Is Nothing Then

            Else
                strCode = oMasterLookupMgr.getPanexempted(sCurrUserName, 3, psStrClientTrn)
                sender.Properties.DataSource = SharedFunctions.LoadLookUpData(strCode, psStrConnection, psStrProvider, psArrDBParams(0), strCaption, psStrClientTrn).DefaultView
                sender.Properties.AllowFocused = False
                sender.Properties.SearchMode = SearchMode.AutoComplete
                sender.Properties.ShowDropDown = ShowDropDown.Never
                sender.Properties.CloseUpKey = New KeyShortcut(Keys.Space)
                ' The layout matches the handler above with panx_ fields, so panx_desc is
                ' displayed and panx_code becomes the editor value.
                sender.Properties.Columns.Add(New LookUpColumnInfo("panx_code", 20, "Code"))
                sender.Properties.Columns.Add(New LookUpColumnInfo("panx_desc", 20, "Description"))
                sender.Properties.DisplayMember = "panx_desc"
                sender.Properties.ValueMember = "panx_code"
                sender.Properties.Columns("panx_code").Visible = False
                sender.Properties.TextEditStyle = TextEditStyles.HideTextEditor
            End If


        Catch ex As Exception
            MyExceptionHandler(ex, Me)
        End Try
    End Sub

End Class
