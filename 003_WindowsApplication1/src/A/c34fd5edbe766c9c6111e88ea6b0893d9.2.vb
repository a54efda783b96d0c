Option Compare Text
Imports WindowsApplication1
Imports DevExpress.Spreadsheet
Imports DevExpress.XtraSpreadsheet
Imports DevExpress.XtraEditors
Imports DevExpress.XtraSpreadsheet.Services
Imports System.Math
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.Spreadsheet.Implementation
Imports DevExpress.Spreadsheet.Commands
Imports TORVEDOR.clsRDGUtil
Namespace Global.A
Partial Friend Class c34fd5edbe766c9c6111e88ea6b0893d9
    Inherits DevExpress.XtraEditors.XtraForm
    Friend WithEvents SpreadsheetCtrl As DevExpress.XtraSpreadsheet.SpreadsheetControl

    ''' <summary>
    ''' Shows one table in the preview. A null or empty table returns at once, with no wait form and
    ''' no window. The last flag skips the preview, and with it every wait-form call.
    ''' </summary>
    Public Shared Sub c4bd8714b5efebc2730740d8a114aa50c(ByRef cc1a20c53301490511384e8c0abaad359 As DataTable, ByVal c981207a1ec8ff3046996c1424aba3bbf As XtraForm, Optional ByVal cd1aa3ca060726a7dea66587affa8421c As Boolean = True, Optional ByVal c09131abd507dbf2fabf1fb6b9107493e As String = Nothing, Optional ByVal c1e60c3d74eb0b0f721a56972d790977c As String = Nothing, Optional ByVal cd6aa29aa814804f9af61c0331f68b49c As Boolean = False, Optional ByVal c6f09ac8e27656c0463170c578fe29360 As Boolean = True, Optional ByVal ce6ce9a4ce205bfad44aaef4d2d2ca13b As Boolean = False)
        If cc1a20c53301490511384e8c0abaad359 Is Nothing Then
            Return
        Else
            If cc1a20c53301490511384e8c0abaad359.Rows.Count = 0 Then Exit Sub
        End If
        If ce6ce9a4ce205bfad44aaef4d2d2ca13b = False Then WindowsApplication1.WaitForm.Instance.Item("Loading...", c981207a1ec8ff3046996c1424aba3bbf) = True
        Try
            Using frm As New c34fd5edbe766c9c6111e88ea6b0893d9
                frm.cd6aa29aa814804f9af61c0331f68b49c = cd6aa29aa814804f9af61c0331f68b49c
                frm.c891aa3dbc5bedcdbd6a008025baba44e = frm.SpreadsheetCtrl.Document.Worksheets(0)
                Dim tblColOffset As Integer = 0
                If cd1aa3ca060726a7dea66587affa8421c = True Then
                    tblColOffset = 9
                End If
                ' Undo history is off during the bulk import, so the import can't be undone. It is
                ' turned back on straight after EndUpdate.
                frm.SpreadsheetCtrl.Document.History.IsEnabled = False
                frm.SpreadsheetCtrl.Document.BeginUpdate()
                frm.SpreadsheetCtrl.ActiveWorksheet.Import(cc1a20c53301490511384e8c0abaad359, c6f09ac8e27656c0463170c578fe29360, tblColOffset, 0)
                frm.SpreadsheetCtrl.Document.EndUpdate()
                frm.SpreadsheetCtrl.Document.History.IsEnabled = True
                ' With no title given, the calling form's caption is used as the title.
                frm.c4eba75ef880ac5c73971df0e88ed1198 = IIf(c1e60c3d74eb0b0f721a56972d790977c Is Nothing, c981207a1ec8ff3046996c1424aba3bbf.Text, c1e60c3d74eb0b0f721a56972d790977c)
                frm.cb4da220df974b8df60606ae6a473bf82 = frm.cd25d9f77c191425ee4ce38d7fe01f499(frm.c4eba75ef880ac5c73971df0e88ed1198, c09131abd507dbf2fabf1fb6b9107493e)
                ' A caller's temp name is matched by its pattern with a 14-digit timestamp. It is
                ' then kept as given, and only then is it saved when the preview is skipped.
                If c09131abd507dbf2fabf1fb6b9107493e Like "TempExcel_##############.xlsx" Then
                    frm.cb4da220df974b8df60606ae6a473bf82 = c09131abd507dbf2fabf1fb6b9107493e
                Else
                    frm.cb4da220df974b8df60606ae6a473bf82 = frm.cd25d9f77c191425ee4ce38d7fe01f499(frm.c4eba75ef880ac5c73971df0e88ed1198, c09131abd507dbf2fabf1fb6b9107493e)
                End If
                ' The default save name is always placed under the application's base directory.
                frm.SpreadsheetCtrl.Options.Save.DefaultFileName = AppDomain.CurrentDomain.BaseDirectory & frm.cb4da220df974b8df60606ae6a473bf82
                If ce6ce9a4ce205bfad44aaef4d2d2ca13b = False Then WindowsApplication1.WaitForm.Instance.SetLoadingMsg = "Proses rekening koran ... "
                If cd1aa3ca060726a7dea66587affa8421c = True Then frm.cc844d15af5b8962cfc84ce0529cb046f(False, cc1a20c53301490511384e8c0abaad359)
                ' The wait form must close before ShowDialog, because the dialog blocks until the
                ' user closes it.
                If ce6ce9a4ce205bfad44aaef4d2d2ca13b = False Then
                    WindowsApplication1.WaitForm.Instance.Item("Loading...", Nothing) = False
                End If
                Dim ccc As New WindowsApplication1.ClsMemoryRelease
                ccc = Nothing

                ' Without the preview, nothing is saved unless the name matched the temp pattern
                ' above.
                If ce6ce9a4ce205bfad44aaef4d2d2ca13b = False Then frm.ShowDialog() Else If c09131abd507dbf2fabf1fb6b9107493e Like "TempExcel_##############.xlsx" Then frm.SpreadsheetCtrl.SaveDocument(AppDomain.CurrentDomain.BaseDirectory & frm.cb4da220df974b8df60606ae6a473bf82)
            End Using
        Catch ex As System.Exception
            ' Closes the wait form first, so it does not stay open after a failure, then passes
            ' the error and the calling form on.
            If ce6ce9a4ce205bfad44aaef4d2d2ca13b = False Then WindowsApplication1.WaitForm.Instance.Item("Loading...", Nothing) = False
            c7f04194d4a9fa2e68032f4981205acf0.c90c16509261287f1b6dea34b7519007c(ex, c981207a1ec8ff3046996c1424aba3bbf)
        End Try
    End Sub
    ''' <summary>
    ''' Shows each table of the set on its own worksheet, named after the table. This overload
    ''' always shows the wait form and the preview. A null set or a set with no tables returns at
    ''' once.
    ''' </summary>
    Public Shared Sub c4bd8714b5efebc2730740d8a114aa50c(ByRef cc4dd6b3463172ca930e68014b4b1d961 As DataSet, ByVal c981207a1ec8ff3046996c1424aba3bbf As XtraForm, Optional ByVal cd1aa3ca060726a7dea66587affa8421c As Boolean = True, Optional ByVal c09131abd507dbf2fabf1fb6b9107493e As String = Nothing, Optional ByVal c1e60c3d74eb0b0f721a56972d790977c() As String = Nothing, Optional ByVal cd6aa29aa814804f9af61c0331f68b49c As Boolean = False, Optional ByVal c6f09ac8e27656c0463170c578fe29360 As Boolean = True)
        If cc4dd6b3463172ca930e68014b4b1d961 Is Nothing Then
            Return
        Else
            If cc4dd6b3463172ca930e68014b4b1d961.Tables.Count = 0 Then Exit Sub
        End If
        WindowsApplication1.WaitForm.Instance.Item("Loading...", c981207a1ec8ff3046996c1424aba3bbf) = True
        Try
            Using frm As New c34fd5edbe766c9c6111e88ea6b0893d9
                frm.cd6aa29aa814804f9af61c0331f68b49c = cd6aa29aa814804f9af61c0331f68b49c
                frm.SpreadsheetCtrl.Document.History.IsEnabled = False
                frm.SpreadsheetCtrl.Document.BeginUpdate()
                For i As Integer = 0 To cc4dd6b3463172ca930e68014b4b1d961.Tables.Count - 1
                    ' Sheet 0 already exists in a new document, so it is renamed rather than
                    ' added.
                    If i > 0 Then
                        Dim nws As Worksheet = frm.SpreadsheetCtrl.Document.Worksheets.Add(cc4dd6b3463172ca930e68014b4b1d961.Tables(i).TableName)
                    Else
                        frm.SpreadsheetCtrl.Document.Worksheets(i).Name = cc4dd6b3463172ca930e68014b4b1d961.Tables(i).TableName
                    End If
                    ' Points the worksheet field at the sheet being filled before the import and
                    ' the per-table call.
                    frm.c891aa3dbc5bedcdbd6a008025baba44e = frm.SpreadsheetCtrl.Document.Worksheets(i)
                    Dim tblColOffset As Integer = 0
                    If cd1aa3ca060726a7dea66587affa8421c = True Then
                        tblColOffset = 9
                    End If
                    frm.c891aa3dbc5bedcdbd6a008025baba44e.Import(cc4dd6b3463172ca930e68014b4b1d961.Tables(i), c6f09ac8e27656c0463170c578fe29360, tblColOffset, 0)
                    If c1e60c3d74eb0b0f721a56972d790977c IsNot Nothing Then
                        ' Titles match tables by position. A null entry falls back to the caller's
                        ' caption. A shorter array throws here and ends in the Catch.
                        frm.c4eba75ef880ac5c73971df0e88ed1198 = IIf(c1e60c3d74eb0b0f721a56972d790977c(i) Is Nothing, c981207a1ec8ff3046996c1424aba3bbf.Text, c1e60c3d74eb0b0f721a56972d790977c(i))
                    Else
                        frm.c4eba75ef880ac5c73971df0e88ed1198 = c981207a1ec8ff3046996c1424aba3bbf.Text
                    End If
                    If cd1aa3ca060726a7dea66587affa8421c = True Then frm.cc844d15af5b8962cfc84ce0529cb046f(False, cc4dd6b3463172ca930e68014b4b1d961.Tables(i))
                Next
                frm.SpreadsheetCtrl.Document.EndUpdate()
                frm.SpreadsheetCtrl.Document.History.IsEnabled = True

                ' The title is overwritten on every pass, so the file name comes from the last
                ' table's title.
                frm.cb4da220df974b8df60606ae6a473bf82 = frm.cd25d9f77c191425ee4ce38d7fe01f499(frm.c4eba75ef880ac5c73971df0e88ed1198, c09131abd507dbf2fabf1fb6b9107493e)
                frm.SpreadsheetCtrl.Options.Save.DefaultFileName = AppDomain.CurrentDomain.BaseDirectory & frm.cb4da220df974b8df60606ae6a473bf82
                WindowsApplication1.WaitForm.Instance.Item("Loading...", Nothing) = False

                Dim ccc As New WindowsApplication1.ClsMemoryRelease
                ccc = Nothing
                frm.ShowDialog()
            End Using
        Catch ex As System.Exception
            WindowsApplication1.WaitForm.Instance.Item("Loading...", Nothing) = False
            c7f04194d4a9fa2e68032f4981205acf0.c90c16509261287f1b6dea34b7519007c(ex, c981207a1ec8ff3046996c1424aba3bbf)
        End Try
    End Sub

    Protected Sub cc756c59b8a67e21233a65b0cea5d1325()
        Dim ccc As New WindowsApplication1.ClsMemoryRelease
        ccc = Nothing
    End Sub
End Class
End Namespace
