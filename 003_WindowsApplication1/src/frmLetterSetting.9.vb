' Fills two lookups and loads a letter template into a rich-text editor. loaddata builds queries
' through updateutil.getLettersetting with codes 12 and 13. It fills the option lookup and the
' category lookup, and preselects the first row of each. cmdRefresh_Click reads both selections,
' builds a query with code 10 or 11, runs it through clsDataAccess.toSplitformData, and shows the
' TEMPLETTER column as HTML. The lookups must be filled by loaddata before a refresh can pick a
' category.
Option Compare Text
Imports DevExpress.XtraRichEdit
Imports TORVEDOR
Partial Public Class frmLetterSetting
    Inherits DevExpress.XtraEditors.XtraForm

    Dim updateutil As TORVEDOR.clsUtility

    Private Sub cmdRefresh_Click(sender As Object, e As EventArgs) Handles cmdRefresh.Click
        Dim templetter As String
        Dim dt As New DataTable
        Dim errMsg As String = ""
        ' An empty category stops the refresh before any query is built, so CInt never sees an
        ' empty EditValue.
        If leRequestdesc.Text = "" Then
            ShowMessage("Please select category ", "Select Category", MessageBoxButtons.OK, MessageBoxIcon.Information, Nothing)
            Exit Sub
        Else
            ' Under Option Compare Text this test ignores case, so "TRUE" also selects code 10;
            ' any other value selects code 11.
            If leoption.EditValue = "True" Then
                templetter = updateutil.getLettersetting(sUserCode, 10, "", CInt(leRequestdesc.EditValue), sPLANT_ABB)
                dt = clsDataAccess.toSplitformData(templetter, MyConnectionClass, sWHICH, sConnection(0), errMsg, sPLANT_ABB)
                ' The first row's TEMPLETTER replaces the editor's whole body as HTML.
                rchtxtpcrbody.HtmlText = dt.Rows(0)("TEMPLETTER").ToString()
            Else
                templetter = updateutil.getLettersetting(sUserCode, 11, "", CInt(leRequestdesc.EditValue), sPLANT_ABB)
                dt = clsDataAccess.toSplitformData(templetter, MyConnectionClass, sWHICH, sConnection(0), errMsg, sPLANT_ABB)
                rchtxtpcrbody.HtmlText = dt.Rows(0)("TEMPLETTER").ToString()
            End If
        End If
    End Sub

    Public Function loaddata()
        Dim sql As String

        Dim dt As New DataTable


        sql = updateutil.getLettersetting(sUserCode, 12, "", 0, sPLANT_ABB)
        With leoption
            .Properties.DataSource = toFormData(sql, sPLANT_ABB)
            .Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("Value", 10, "Value"))
            .Properties.ValueMember = "Value"
            .Properties.DisplayMember = "Value"
        End With
        ' The first option is stored as text, which the "True" test in cmdRefresh_Click compares
        ' against.
        leoption.EditValue = leoption.Properties.DataSource.Rows(0).Item("Value").ToString


        sql = updateutil.getLettersetting(sUserCode, 13, "", 0, sPLANT_ABB)
        With leRequestdesc
            .Properties.DataSource = toFormData(sql, sPLANT_ABB)
            .Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("ID", 10, "ID"))
            .Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("CATEGORY", 30, "CATEGORY"))
            ' With the ID column hidden, users see CATEGORY while EditValue holds the ID that
            ' cmdRefresh_Click converts with CInt.
            .Properties.Columns(0).Visible = False
            .Properties.ValueMember = "ID"
            .Properties.DisplayMember = "CATEGORY"
        End With
        leRequestdesc.EditValue = leRequestdesc.Properties.DataSource.Rows(0).Item("ID")


    End Function

End Class
