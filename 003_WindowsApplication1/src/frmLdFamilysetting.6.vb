' Handles keyboard shortcuts and the reset action for the family settings form. Escape asks
' whether to reset; the Control shortcuts for edit, new, delete and close run only while Mode is
' empty, and P or N step the record navigator unless Mode is add or update. Reset clears the
' controls, locks the three grids, restores menu item visibility, clears the four operation flags
' and grid sources, reloads data and shows the first row. Option Compare Text makes the string
' comparisons here case-insensitive.
Option Compare Text

Imports DevExpress.XtraEditors
Imports CCMService
Imports System.ServiceModel
Imports CCMService.ManageServiceContractClient
Imports DevExpress.XtraCharts
Imports TORVEDOR


Partial Public Class frmLdFamilysetting
    Inherits DevExpress.XtraEditors.XtraForm

    Dim LDcommonfuntionObj As LDcommonFunctions
    Dim dsLDFamilysubsett As DataTable
    ''' <summary>
    ''' Compared with the CIEValue add and update values; while it is empty the form is browsing,
    ''' and only then do the Control shortcuts run.
    ''' </summary>
    Dim Mode As String
    ''' <summary>
    ''' These four flags are cleared to False together by the reset.
    ''' </summary>
    Dim FinalOprnType As Boolean
    Dim FinalOprnTypesub1and2 As Boolean
    Dim FinalOprnTypesub3and4 As Boolean
    Dim FinalOprnTypeexchbase As Boolean

    Private Sub frmLdFamilysetting_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown

        Try
            If e.KeyCode = Keys.Escape Then
                BarButtonItem_Reset_ItemClick()
            ElseIf e.Control Then
                If Mode = "" Then
                    If e.KeyCode = Keys.E Then
                        btnEdit_Click()

                    ElseIf e.KeyCode = Keys.N Then

                        btnNew_Click()

                    ElseIf e.KeyCode = Keys.D Then

                        BarButtonItem_Delete_ItemClick()

                    ElseIf e.KeyCode = Keys.X Then
                        barbtnClose_ItemClick()
                    End If
                End If
            End If

            ' This check runs after the Control branch, so it sees Mode as left by any handler
            ' just called; plain P and N also navigate, since Control is not tested here.
            If Mode <> CIEValue.add And Mode <> CIEValue.update Then

                If e.KeyCode = Keys.P Then
                    Me.DNFillDisplay.Buttons.DoClick(Me.DNFillDisplay.Buttons.Prev)
                ElseIf e.KeyCode = Keys.N Then
                    Me.DNFillDisplay.Buttons.DoClick(Me.DNFillDisplay.Buttons.Next)
                End If
            End If
        Catch ex As Exception
            ExceptionLogandShow(ex, Me)
        End Try
    End Sub

    Private Sub BarButtonItem_Reset_ItemClick()

        Dim LDcommonfuntionLocal As New LDcommonFunctions
        Try
            If XtraMessageBox.Show(LDGlobalResourcesObj.GetValue("Alert.msgReset") + Me.Text, LDGlobalResourcesObj.GetValue("Alert.cptReset"), MessageBoxButtons.YesNo) = DialogResult.Yes Then
                Mode = ""
                LDcommonfuntionLocal.LD_ClearControls(Me)
                Me.LDcommonfuntionObj.LD_EnableChange(Me, False)
                grVwexchbase.OptionsBehavior.Editable = False
                grVwldsubbrk1and2.OptionsBehavior.Editable = False
                grVwldsubbrk3and4.OptionsBehavior.Editable = False
                ' Items whose visibility equals XtraBarsValue.Exceptconfig are hidden, and every
                ' other item is shown again.
                For Each item In brMainMenu.Items
                    If Not item.Visibility.ToString = "" Then
                        If item.Visibility = XtraBarsValue.Exceptconfig Then
                            item.Visibility = DevExpress.XtraBars.BarItemVisibility.Never
                        Else
                            item.Visibility = DevExpress.XtraBars.BarItemVisibility.Always
                        End If
                    End If
                Next
                FinalOprnType = False
                FinalOprnTypesub1and2 = False
                FinalOprnTypesub3and4 = False
                FinalOprnTypeexchbase = False
                ' The grid sources are dropped before LD_Filldata reloads the data.
                grConexchbase.DataSource = Nothing
                grconldsubbrk1and2.DataSource = Nothing
                grConldsubbrk3and4.DataSource = Nothing
                LD_Filldata()
                DNFillDisplay.Enabled = True
                ' With no rows, the navigator is enabled but no record is shown; otherwise the
                ' first column of the first row is passed as the key to FillrecordsDataNavigator.
                If dsLDFamilysubsett.Rows.Count > 0 Then
                    FillrecordsDataNavigator(dsLDFamilysubsett.Rows(0).Item(0).ToString, "")
                End If
            End If
        Catch ex As Exception
            ExceptionLogandShow(ex, Me)
        End Try
    End Sub

End Class
